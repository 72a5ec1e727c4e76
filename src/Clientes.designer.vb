Partial Class Clientes
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clientes))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cmbPesquisa = New System.Windows.Forms.ComboBox
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.txtNomes = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmbClienteT = New System.Windows.Forms.ComboBox
        Me.cmbOcorre = New System.Windows.Forms.ComboBox
        Me.btnCEP = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtOcorrencia = New System.Windows.Forms.TextBox
        Me.txtDesconto = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCredito = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtApelido = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.txtInsc_Mun = New System.Windows.Forms.TextBox
        Me.LabelIM = New System.Windows.Forms.Label
        Me.txtSite = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.mskFax = New System.Windows.Forms.MaskedTextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtContato = New System.Windows.Forms.TextBox
        Me.dtpData = New System.Windows.Forms.DateTimePicker
        Me.txtSexo = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtInsc_Est = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbEstado = New System.Windows.Forms.ComboBox
        Me.mskCEP = New System.Windows.Forms.MaskedTextBox
        Me.mskTelefone = New System.Windows.Forms.MaskedTextBox
        Me.mskCPF_CNPJ = New System.Windows.Forms.MaskedTextBox
        Me.mskCelular = New System.Windows.Forms.MaskedTextBox
        Me.txtObservacao = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtCidade = New System.Windows.Forms.TextBox
        Me.txtBairro = New System.Windows.Forms.TextBox
        Me.txtEndereco = New System.Windows.Forms.TextBox
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtVlCred = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtCreditoCli = New System.Windows.Forms.TextBox
        Me.lblMarcados = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.cmbForma = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.dtpRecebido = New System.Windows.Forms.DateTimePicker
        Me.txtValRec = New System.Windows.Forms.TextBox
        Me.txtValDoc = New System.Windows.Forms.TextBox
        Me.btnConfirma = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnPgtoPar = New System.Windows.Forms.Button
        Me.btnCartaCob = New System.Windows.Forms.Button
        Me.btnFicha = New System.Windows.Forms.Button
        Me.btnGravar = New System.Windows.Forms.Button
        Me.btnSair = New System.Windows.Forms.Button
        Me.btnExcluir = New System.Windows.Forms.Button
        Me.btnAlterar = New System.Windows.Forms.Button
        Me.btnNovo = New System.Windows.Forms.Button
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.dgvContasR = New System.Windows.Forms.DataGridView
        Me.chkColuna = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.btnRelatorio = New System.Windows.Forms.Button
        Me.btnRecibo = New System.Windows.Forms.Button
        Me.dgvCtaPagas = New System.Windows.Forms.DataGridView
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.dgvEntregas = New System.Windows.Forms.DataGridView
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.dtpDatIPesq = New System.Windows.Forms.DateTimePicker
        Me.dgvIE = New System.Windows.Forms.DataGridView
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.cmbFormaOcor = New System.Windows.Forms.ComboBox
        Me.btnGravOcor = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtValOcor = New System.Windows.Forms.TextBox
        Me.dgvOcor = New System.Windows.Forms.DataGridView
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.dgvPedido = New System.Windows.Forms.DataGridView
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.dgvPedidoTod = New System.Windows.Forms.DataGridView
        Me.btnImpRel = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.chkItem = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnRecCred = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvContasR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvCtaPagas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvEntregas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.dgvIE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.dgvOcor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.dgvPedidoTod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(4, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(546, 403)
        Me.TabControl1.TabIndex = 23
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Silver
        Me.TabPage1.Controls.Add(Me.cmbPesquisa)
        Me.TabPage1.Controls.Add(Me.dgv)
        Me.TabPage1.Controls.Add(Me.txtNomes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(538, 377)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Consulta"
        '
        'cmbPesquisa
        '
        Me.cmbPesquisa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPesquisa.FormattingEnabled = True
        Me.cmbPesquisa.Items.AddRange(New Object() {"Nome", "Cod_Cli", "Cpf_Cnpj"})
        Me.cmbPesquisa.Location = New System.Drawing.Point(17, 9)
        Me.cmbPesquisa.Name = "cmbPesquisa"
        Me.cmbPesquisa.Size = New System.Drawing.Size(158, 21)
        Me.cmbPesquisa.TabIndex = 6
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.ColumnHeadersVisible = False
        Me.dgv.Location = New System.Drawing.Point(6, 41)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(526, 330)
        Me.dgv.TabIndex = 4
        '
        'txtNomes
        '
        Me.txtNomes.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomes.Location = New System.Drawing.Point(181, 11)
        Me.txtNomes.MaxLength = 50
        Me.txtNomes.Name = "txtNomes"
        Me.txtNomes.Size = New System.Drawing.Size(330, 20)
        Me.txtNomes.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.cmbClienteT)
        Me.TabPage2.Controls.Add(Me.cmbOcorre)
        Me.TabPage2.Controls.Add(Me.btnCEP)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.txtDesconto)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txtCredito)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.txtApelido)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.txtInsc_Mun)
        Me.TabPage2.Controls.Add(Me.LabelIM)
        Me.TabPage2.Controls.Add(Me.txtSite)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.mskFax)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtContato)
        Me.TabPage2.Controls.Add(Me.dtpData)
        Me.TabPage2.Controls.Add(Me.txtSexo)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtInsc_Est)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.cmbEstado)
        Me.TabPage2.Controls.Add(Me.mskCEP)
        Me.TabPage2.Controls.Add(Me.mskTelefone)
        Me.TabPage2.Controls.Add(Me.mskCPF_CNPJ)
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
        Me.TabPage2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(538, 377)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cadastro"
        '
        'cmbClienteT
        '
        Me.cmbClienteT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClienteT.Enabled = False
        Me.cmbClienteT.FormattingEnabled = True
        Me.cmbClienteT.Items.AddRange(New Object() {"Varejo", "Atacado"})
        Me.cmbClienteT.Location = New System.Drawing.Point(421, 238)
        Me.cmbClienteT.Name = "cmbClienteT"
        Me.cmbClienteT.Size = New System.Drawing.Size(107, 21)
        Me.cmbClienteT.TabIndex = 82
        '
        'cmbOcorre
        '
        Me.cmbOcorre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOcorre.Enabled = False
        Me.cmbOcorre.FormattingEnabled = True
        Me.cmbOcorre.Items.AddRange(New Object() {"Não Apresentar", "Apresentar"})
        Me.cmbOcorre.Location = New System.Drawing.Point(6, 307)
        Me.cmbOcorre.Name = "cmbOcorre"
        Me.cmbOcorre.Size = New System.Drawing.Size(121, 21)
        Me.cmbOcorre.TabIndex = 81
        '
        'btnCEP
        '
        Me.btnCEP.BackgroundImage = My.Resources.Resources.map_icon
        Me.btnCEP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCEP.Enabled = False
        Me.btnCEP.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCEP.ForeColor = System.Drawing.Color.LightSalmon
        Me.btnCEP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCEP.Location = New System.Drawing.Point(269, 111)
        Me.btnCEP.Name = "btnCEP"
        Me.btnCEP.Size = New System.Drawing.Size(24, 25)
        Me.btnCEP.TabIndex = 80
        Me.btnCEP.Tag = "Utiliza Saldo do Cliente para Pgto"
        Me.btnCEP.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtOcorrencia)
        Me.GroupBox2.Location = New System.Drawing.Point(135, 285)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(393, 86)
        Me.GroupBox2.TabIndex = 74
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ocorrências"
        '
        'txtOcorrencia
        '
        Me.txtOcorrencia.BackColor = System.Drawing.SystemColors.Info
        Me.txtOcorrencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOcorrencia.Enabled = False
        Me.txtOcorrencia.Location = New System.Drawing.Point(3, 17)
        Me.txtOcorrencia.MaxLength = 100
        Me.txtOcorrencia.Multiline = True
        Me.txtOcorrencia.Name = "txtOcorrencia"
        Me.txtOcorrencia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOcorrencia.Size = New System.Drawing.Size(387, 66)
        Me.txtOcorrencia.TabIndex = 0
        '
        'txtDesconto
        '
        Me.txtDesconto.BackColor = System.Drawing.SystemColors.Info
        Me.txtDesconto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesconto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDesconto.Enabled = False
        Me.txtDesconto.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesconto.Location = New System.Drawing.Point(469, 213)
        Me.txtDesconto.MaxLength = 12
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.Size = New System.Drawing.Size(59, 20)
        Me.txtDesconto.TabIndex = 72
        Me.txtDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label1.Location = New System.Drawing.Point(400, 215)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Desconto:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(220, 484)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Insc. Est.:"
        '
        'txtCredito
        '
        Me.txtCredito.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCredito.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCredito.Enabled = False
        Me.txtCredito.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCredito.Location = New System.Drawing.Point(446, 9)
        Me.txtCredito.MaxLength = 12
        Me.txtCredito.Name = "txtCredito"
        Me.txtCredito.Size = New System.Drawing.Size(82, 20)
        Me.txtCredito.TabIndex = 69
        Me.txtCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Maroon
        Me.Label19.Location = New System.Drawing.Point(338, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 13)
        Me.Label19.TabIndex = 70
        Me.Label19.Text = "Saldo de Credito:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(6, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 13)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Endereço:"
        '
        'txtApelido
        '
        Me.txtApelido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApelido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtApelido.Enabled = False
        Me.txtApelido.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApelido.Location = New System.Drawing.Point(267, 239)
        Me.txtApelido.MaxLength = 25
        Me.txtApelido.Name = "txtApelido"
        Me.txtApelido.Size = New System.Drawing.Size(119, 20)
        Me.txtApelido.TabIndex = 66
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(212, 240)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 67
        Me.Label14.Text = "Apelido:"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(155, 10)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(89, 17)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Pessoa Física"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'txtInsc_Mun
        '
        Me.txtInsc_Mun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInsc_Mun.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInsc_Mun.Enabled = False
        Me.txtInsc_Mun.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInsc_Mun.Location = New System.Drawing.Point(90, 239)
        Me.txtInsc_Mun.MaxLength = 12
        Me.txtInsc_Mun.Name = "txtInsc_Mun"
        Me.txtInsc_Mun.Size = New System.Drawing.Size(108, 20)
        Me.txtInsc_Mun.TabIndex = 18
        '
        'LabelIM
        '
        Me.LabelIM.AutoSize = True
        Me.LabelIM.BackColor = System.Drawing.Color.Transparent
        Me.LabelIM.Location = New System.Drawing.Point(5, 240)
        Me.LabelIM.Name = "LabelIM"
        Me.LabelIM.Size = New System.Drawing.Size(69, 13)
        Me.LabelIM.TabIndex = 65
        Me.LabelIM.Text = "Insc. Munic.:"
        '
        'txtSite
        '
        Me.txtSite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSite.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtSite.Enabled = False
        Me.txtSite.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite.Location = New System.Drawing.Point(90, 188)
        Me.txtSite.MaxLength = 60
        Me.txtSite.Name = "txtSite"
        Me.txtSite.Size = New System.Drawing.Size(438, 20)
        Me.txtSite.TabIndex = 15
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(5, 189)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 13)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "Site"
        '
        'mskFax
        '
        Me.mskFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskFax.Enabled = False
        Me.mskFax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskFax.Location = New System.Drawing.Point(421, 138)
        Me.mskFax.Name = "mskFax"
        Me.mskFax.Size = New System.Drawing.Size(107, 20)
        Me.mskFax.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(389, 140)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 13)
        Me.Label20.TabIndex = 61
        Me.Label20.Text = "Fax"
        '
        'txtContato
        '
        Me.txtContato.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContato.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContato.Enabled = False
        Me.txtContato.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContato.Location = New System.Drawing.Point(363, 113)
        Me.txtContato.MaxLength = 25
        Me.txtContato.Name = "txtContato"
        Me.txtContato.Size = New System.Drawing.Size(165, 20)
        Me.txtContato.TabIndex = 9
        '
        'dtpData
        '
        Me.dtpData.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Enabled = False
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(11, 343)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(108, 21)
        Me.dtpData.TabIndex = 13
        '
        'txtSexo
        '
        Me.txtSexo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSexo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSexo.Enabled = False
        Me.txtSexo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSexo.Location = New System.Drawing.Point(302, 10)
        Me.txtSexo.MaxLength = 1
        Me.txtSexo.Name = "txtSexo"
        Me.txtSexo.Size = New System.Drawing.Size(15, 20)
        Me.txtSexo.TabIndex = 3
        Me.txtSexo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(262, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "Sexo"
        '
        'txtInsc_Est
        '
        Me.txtInsc_Est.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInsc_Est.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInsc_Est.Enabled = False
        Me.txtInsc_Est.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInsc_Est.Location = New System.Drawing.Point(284, 213)
        Me.txtInsc_Est.MaxLength = 12
        Me.txtInsc_Est.Name = "txtInsc_Est"
        Me.txtInsc_Est.Size = New System.Drawing.Size(108, 20)
        Me.txtInsc_Est.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(220, 214)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Insc. Est.:"
        '
        'cmbEstado
        '
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.Enabled = False
        Me.cmbEstado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Items.AddRange(New Object() {"SP", "AC", "AL", "AM", "AP", "BA", "CE", "DF", "ES", "GO", "MA", "MG", "MS", "MT", "PA", "PB", "PE", "PI", "PR", "RJ", "RN", "RO", "RR", "RS", "SC", "SE", "TO"})
        Me.cmbEstado.Location = New System.Drawing.Point(90, 111)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(46, 21)
        Me.cmbEstado.TabIndex = 7
        '
        'mskCEP
        '
        Me.mskCEP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCEP.Enabled = False
        Me.mskCEP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCEP.Location = New System.Drawing.Point(193, 113)
        Me.mskCEP.Mask = "00000-999"
        Me.mskCEP.Name = "mskCEP"
        Me.mskCEP.Size = New System.Drawing.Size(71, 20)
        Me.mskCEP.TabIndex = 8
        '
        'mskTelefone
        '
        Me.mskTelefone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskTelefone.Enabled = False
        Me.mskTelefone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskTelefone.Location = New System.Drawing.Point(90, 138)
        Me.mskTelefone.Name = "mskTelefone"
        Me.mskTelefone.Size = New System.Drawing.Size(99, 20)
        Me.mskTelefone.TabIndex = 10
        '
        'mskCPF_CNPJ
        '
        Me.mskCPF_CNPJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCPF_CNPJ.Enabled = False
        Me.mskCPF_CNPJ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCPF_CNPJ.Location = New System.Drawing.Point(90, 213)
        Me.mskCPF_CNPJ.Name = "mskCPF_CNPJ"
        Me.mskCPF_CNPJ.Size = New System.Drawing.Size(102, 20)
        Me.mskCPF_CNPJ.TabIndex = 16
        '
        'mskCelular
        '
        Me.mskCelular.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCelular.Enabled = False
        Me.mskCelular.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCelular.Location = New System.Drawing.Point(276, 138)
        Me.mskCelular.Name = "mskCelular"
        Me.mskCelular.Size = New System.Drawing.Size(107, 20)
        Me.mskCelular.TabIndex = 11
        '
        'txtObservacao
        '
        Me.txtObservacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacao.Enabled = False
        Me.txtObservacao.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.Location = New System.Drawing.Point(90, 265)
        Me.txtObservacao.MaxLength = 60
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(438, 20)
        Me.txtObservacao.TabIndex = 20
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmail.Enabled = False
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(90, 164)
        Me.txtEmail.MaxLength = 60
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(438, 20)
        Me.txtEmail.TabIndex = 14
        '
        'txtCidade
        '
        Me.txtCidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCidade.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCidade.Enabled = False
        Me.txtCidade.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(363, 87)
        Me.txtCidade.MaxLength = 25
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(165, 20)
        Me.txtCidade.TabIndex = 6
        '
        'txtBairro
        '
        Me.txtBairro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBairro.Enabled = False
        Me.txtBairro.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(90, 87)
        Me.txtBairro.MaxLength = 25
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(149, 20)
        Me.txtBairro.TabIndex = 5
        '
        'txtEndereco
        '
        Me.txtEndereco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEndereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEndereco.Enabled = False
        Me.txtEndereco.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(90, 61)
        Me.txtEndereco.MaxLength = 60
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(438, 20)
        Me.txtEndereco.TabIndex = 4
        '
        'txtNome
        '
        Me.txtNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Enabled = False
        Me.txtNome.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(90, 36)
        Me.txtNome.MaxLength = 60
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(438, 20)
        Me.txtNome.TabIndex = 1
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
        Me.Label16.Location = New System.Drawing.Point(5, 266)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Observações:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(311, 115)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Contato"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(5, 165)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "EMail:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(5, 214)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "CNPJ"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(220, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Celular:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(5, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Telefone:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(152, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "CEP:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(5, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Estado:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(287, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Cidade:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(6, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Bairro:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(6, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Nome:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(7, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Código:"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightGray
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.txtVlCred)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.txtCreditoCli)
        Me.GroupBox3.Controls.Add(Me.lblMarcados)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.cmbForma)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.btnCancelar)
        Me.GroupBox3.Controls.Add(Me.dtpRecebido)
        Me.GroupBox3.Controls.Add(Me.txtValRec)
        Me.GroupBox3.Controls.Add(Me.txtValDoc)
        Me.GroupBox3.Controls.Add(Me.btnConfirma)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(190, 415)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(360, 244)
        Me.GroupBox3.TabIndex = 73
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Registro de Pagamento"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Maroon
        Me.Label32.Location = New System.Drawing.Point(6, 216)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(104, 13)
        Me.Label32.TabIndex = 89
        Me.Label32.Text = "Valor em Crédito:"
        '
        'txtVlCred
        '
        Me.txtVlCred.Location = New System.Drawing.Point(286, 82)
        Me.txtVlCred.MaxLength = 10
        Me.txtVlCred.Name = "txtVlCred"
        Me.txtVlCred.Size = New System.Drawing.Size(68, 21)
        Me.txtVlCred.TabIndex = 88
        Me.txtVlCred.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVlCred.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Maroon
        Me.Label31.Location = New System.Drawing.Point(201, 85)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(67, 13)
        Me.Label31.TabIndex = 87
        Me.Label31.Text = "Vl. Crédito:"
        '
        'txtCreditoCli
        '
        Me.txtCreditoCli.Location = New System.Drawing.Point(253, 213)
        Me.txtCreditoCli.MaxLength = 10
        Me.txtCreditoCli.Name = "txtCreditoCli"
        Me.txtCreditoCli.ReadOnly = True
        Me.txtCreditoCli.Size = New System.Drawing.Size(100, 21)
        Me.txtCreditoCli.TabIndex = 86
        Me.txtCreditoCli.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMarcados
        '
        Me.lblMarcados.AutoSize = True
        Me.lblMarcados.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarcados.ForeColor = System.Drawing.Color.Green
        Me.lblMarcados.Location = New System.Drawing.Point(307, 43)
        Me.lblMarcados.Name = "lblMarcados"
        Me.lblMarcados.Size = New System.Drawing.Size(22, 23)
        Me.lblMarcados.TabIndex = 84
        Me.lblMarcados.Text = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(292, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(62, 13)
        Me.Label30.TabIndex = 83
        Me.Label30.Text = "Marcados"
        '
        'cmbForma
        '
        Me.cmbForma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbForma.FormattingEnabled = True
        Me.cmbForma.Location = New System.Drawing.Point(9, 167)
        Me.cmbForma.Name = "cmbForma"
        Me.cmbForma.Size = New System.Drawing.Size(255, 21)
        Me.cmbForma.TabIndex = 82
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(6, 140)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 13)
        Me.Label28.TabIndex = 81
        Me.Label28.Text = "*"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 13)
        Me.Label27.TabIndex = 80
        Me.Label27.Text = "---"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(211, 51)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 13)
        Me.Label26.TabIndex = 79
        Me.Label26.Text = "*******"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(201, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 13)
        Me.Label25.TabIndex = 78
        Me.Label25.Text = "Documento"
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCancelar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Black
        Me.btnCancelar.Image = My.Resources.Resources.arrow_refresh
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(208, 113)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 35)
        Me.btnCancelar.TabIndex = 77
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        Me.btnCancelar.Visible = False
        '
        'dtpRecebido
        '
        Me.dtpRecebido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRecebido.Location = New System.Drawing.Point(85, 111)
        Me.dtpRecebido.Name = "dtpRecebido"
        Me.dtpRecebido.Size = New System.Drawing.Size(100, 21)
        Me.dtpRecebido.TabIndex = 76
        Me.dtpRecebido.Visible = False
        '
        'txtValRec
        '
        Me.txtValRec.Location = New System.Drawing.Point(85, 82)
        Me.txtValRec.MaxLength = 10
        Me.txtValRec.Name = "txtValRec"
        Me.txtValRec.Size = New System.Drawing.Size(100, 21)
        Me.txtValRec.TabIndex = 75
        Me.txtValRec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValRec.Visible = False
        '
        'txtValDoc
        '
        Me.txtValDoc.Enabled = False
        Me.txtValDoc.Location = New System.Drawing.Point(85, 53)
        Me.txtValDoc.MaxLength = 10
        Me.txtValDoc.Name = "txtValDoc"
        Me.txtValDoc.Size = New System.Drawing.Size(100, 21)
        Me.txtValDoc.TabIndex = 74
        Me.txtValDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValDoc.Visible = False
        '
        'btnConfirma
        '
        Me.btnConfirma.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnConfirma.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfirma.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnConfirma.Image = My.Resources.Resources.tick
        Me.btnConfirma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConfirma.Location = New System.Drawing.Point(273, 159)
        Me.btnConfirma.Name = "btnConfirma"
        Me.btnConfirma.Size = New System.Drawing.Size(80, 35)
        Me.btnConfirma.TabIndex = 73
        Me.btnConfirma.Text = "&Confirmar"
        Me.btnConfirma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConfirma.UseVisualStyleBackColor = True
        Me.btnConfirma.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 115)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(37, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Data:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 85)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(78, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Vl. Recebido:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Valor:"
        '
        'btnPgtoPar
        '
        Me.btnPgtoPar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPgtoPar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPgtoPar.ForeColor = System.Drawing.Color.Green
        Me.btnPgtoPar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPgtoPar.Location = New System.Drawing.Point(8, 574)
        Me.btnPgtoPar.Name = "btnPgtoPar"
        Me.btnPgtoPar.Size = New System.Drawing.Size(85, 45)
        Me.btnPgtoPar.TabIndex = 71
        Me.btnPgtoPar.Text = "&Pagamento"
        Me.btnPgtoPar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPgtoPar.UseVisualStyleBackColor = True
        '
        'btnCartaCob
        '
        Me.btnCartaCob.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCartaCob.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCartaCob.ForeColor = System.Drawing.Color.Maroon
        Me.btnCartaCob.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCartaCob.Location = New System.Drawing.Point(99, 523)
        Me.btnCartaCob.Name = "btnCartaCob"
        Me.btnCartaCob.Size = New System.Drawing.Size(85, 45)
        Me.btnCartaCob.TabIndex = 70
        Me.btnCartaCob.Text = "&Carta Cob."
        Me.btnCartaCob.UseVisualStyleBackColor = True
        '
        'btnFicha
        '
        Me.btnFicha.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnFicha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFicha.ForeColor = System.Drawing.Color.Maroon
        Me.btnFicha.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFicha.Location = New System.Drawing.Point(8, 523)
        Me.btnFicha.Name = "btnFicha"
        Me.btnFicha.Size = New System.Drawing.Size(85, 45)
        Me.btnFicha.TabIndex = 31
        Me.btnFicha.Text = "&Pendências"
        Me.btnFicha.UseVisualStyleBackColor = True
        '
        'btnGravar
        '
        Me.btnGravar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnGravar.Enabled = False
        Me.btnGravar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGravar.Image = My.Resources.Resources.disk_multiple
        Me.btnGravar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGravar.Location = New System.Drawing.Point(98, 468)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(85, 45)
        Me.btnGravar.TabIndex = 27
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSair.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(98, 574)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(85, 45)
        Me.btnSair.TabIndex = 32
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnExcluir
        '
        Me.btnExcluir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnExcluir.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluir.Image = My.Resources.Resources.cross
        Me.btnExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcluir.Location = New System.Drawing.Point(8, 468)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(85, 45)
        Me.btnExcluir.TabIndex = 26
        Me.btnExcluir.Text = "&Excluir"
        Me.btnExcluir.UseVisualStyleBackColor = True
        '
        'btnAlterar
        '
        Me.btnAlterar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAlterar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlterar.Image = My.Resources.Resources.page_edit
        Me.btnAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAlterar.Location = New System.Drawing.Point(98, 415)
        Me.btnAlterar.Name = "btnAlterar"
        Me.btnAlterar.Size = New System.Drawing.Size(85, 45)
        Me.btnAlterar.TabIndex = 25
        Me.btnAlterar.Text = "&Alterar"
        Me.btnAlterar.UseVisualStyleBackColor = True
        '
        'btnNovo
        '
        Me.btnNovo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNovo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovo.Image = My.Resources.Resources.page
        Me.btnNovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNovo.Location = New System.Drawing.Point(8, 414)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(85, 45)
        Me.btnNovo.TabIndex = 24
        Me.btnNovo.Text = "&Novo"
        Me.btnNovo.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Location = New System.Drawing.Point(556, 268)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(450, 391)
        Me.TabControl2.TabIndex = 74
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvContasR)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(442, 365)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Ctas em Aberto"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvContasR
        '
        Me.dgvContasR.AllowUserToAddRows = False
        Me.dgvContasR.AllowUserToDeleteRows = False
        Me.dgvContasR.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.dgvContasR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvContasR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvContasR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkColuna})
        Me.dgvContasR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvContasR.Location = New System.Drawing.Point(3, 3)
        Me.dgvContasR.Name = "dgvContasR"
        Me.dgvContasR.ReadOnly = True
        Me.dgvContasR.RowHeadersVisible = False
        Me.dgvContasR.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvContasR.Size = New System.Drawing.Size(436, 359)
        Me.dgvContasR.TabIndex = 1
        '
        'chkColuna
        '
        Me.chkColuna.HeaderText = "Marcar"
        Me.chkColuna.Name = "chkColuna"
        Me.chkColuna.ReadOnly = True
        Me.chkColuna.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.chkColuna.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnRelatorio)
        Me.TabPage4.Controls.Add(Me.btnRecibo)
        Me.TabPage4.Controls.Add(Me.dgvCtaPagas)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(442, 365)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Ctas Pagas"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btnRelatorio
        '
        Me.btnRelatorio.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRelatorio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRelatorio.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRelatorio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRelatorio.Location = New System.Drawing.Point(6, 314)
        Me.btnRelatorio.Name = "btnRelatorio"
        Me.btnRelatorio.Size = New System.Drawing.Size(70, 45)
        Me.btnRelatorio.TabIndex = 34
        Me.btnRelatorio.Text = "&Relatório"
        Me.btnRelatorio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRelatorio.UseVisualStyleBackColor = True
        '
        'btnRecibo
        '
        Me.btnRecibo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRecibo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRecibo.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecibo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRecibo.Location = New System.Drawing.Point(369, 314)
        Me.btnRecibo.Name = "btnRecibo"
        Me.btnRecibo.Size = New System.Drawing.Size(70, 45)
        Me.btnRecibo.TabIndex = 33
        Me.btnRecibo.Text = "&Recibo"
        Me.btnRecibo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRecibo.UseVisualStyleBackColor = True
        '
        'dgvCtaPagas
        '
        Me.dgvCtaPagas.AllowUserToAddRows = False
        Me.dgvCtaPagas.AllowUserToDeleteRows = False
        Me.dgvCtaPagas.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvCtaPagas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCtaPagas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCtaPagas.Location = New System.Drawing.Point(3, 6)
        Me.dgvCtaPagas.Name = "dgvCtaPagas"
        Me.dgvCtaPagas.ReadOnly = True
        Me.dgvCtaPagas.RowHeadersVisible = False
        Me.dgvCtaPagas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCtaPagas.Size = New System.Drawing.Size(433, 302)
        Me.dgvCtaPagas.TabIndex = 5
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgvEntregas)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(442, 365)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Pendentes"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgvEntregas
        '
        Me.dgvEntregas.AllowUserToAddRows = False
        Me.dgvEntregas.AllowUserToDeleteRows = False
        Me.dgvEntregas.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.dgvEntregas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvEntregas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEntregas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEntregas.Location = New System.Drawing.Point(0, 0)
        Me.dgvEntregas.Name = "dgvEntregas"
        Me.dgvEntregas.ReadOnly = True
        Me.dgvEntregas.RowHeadersVisible = False
        Me.dgvEntregas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntregas.Size = New System.Drawing.Size(442, 365)
        Me.dgvEntregas.TabIndex = 2
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.dtpDatIPesq)
        Me.TabPage8.Controls.Add(Me.dgvIE)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(442, 365)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "Itens em Estoque"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'dtpDatIPesq
        '
        Me.dtpDatIPesq.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatIPesq.Location = New System.Drawing.Point(149, 10)
        Me.dtpDatIPesq.Name = "dtpDatIPesq"
        Me.dtpDatIPesq.Size = New System.Drawing.Size(100, 21)
        Me.dtpDatIPesq.TabIndex = 77
        '
        'dgvIE
        '
        Me.dgvIE.AllowUserToAddRows = False
        Me.dgvIE.AllowUserToDeleteRows = False
        Me.dgvIE.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.dgvIE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvIE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIE.Location = New System.Drawing.Point(0, 37)
        Me.dgvIE.Name = "dgvIE"
        Me.dgvIE.ReadOnly = True
        Me.dgvIE.RowHeadersVisible = False
        Me.dgvIE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvIE.Size = New System.Drawing.Size(439, 325)
        Me.dgvIE.TabIndex = 3
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.btnRecCred)
        Me.TabPage9.Controls.Add(Me.cmbFormaOcor)
        Me.TabPage9.Controls.Add(Me.btnGravOcor)
        Me.TabPage9.Controls.Add(Me.Label29)
        Me.TabPage9.Controls.Add(Me.txtValOcor)
        Me.TabPage9.Controls.Add(Me.dgvOcor)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(442, 365)
        Me.TabPage9.TabIndex = 4
        Me.TabPage9.Text = "Creditos"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'cmbFormaOcor
        '
        Me.cmbFormaOcor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormaOcor.FormattingEnabled = True
        Me.cmbFormaOcor.Location = New System.Drawing.Point(12, 324)
        Me.cmbFormaOcor.Name = "cmbFormaOcor"
        Me.cmbFormaOcor.Size = New System.Drawing.Size(164, 21)
        Me.cmbFormaOcor.TabIndex = 83
        '
        'btnGravOcor
        '
        Me.btnGravOcor.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnGravOcor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGravOcor.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGravOcor.Image = My.Resources.Resources.disk_multiple
        Me.btnGravOcor.Location = New System.Drawing.Point(377, 312)
        Me.btnGravOcor.Name = "btnGravOcor"
        Me.btnGravOcor.Size = New System.Drawing.Size(58, 45)
        Me.btnGravOcor.TabIndex = 34
        Me.btnGravOcor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGravOcor.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(186, 327)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "Valor.."
        '
        'txtValOcor
        '
        Me.txtValOcor.Location = New System.Drawing.Point(230, 324)
        Me.txtValOcor.MaxLength = 10
        Me.txtValOcor.Name = "txtValOcor"
        Me.txtValOcor.Size = New System.Drawing.Size(77, 21)
        Me.txtValOcor.TabIndex = 6
        Me.txtValOcor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvOcor
        '
        Me.dgvOcor.AllowUserToAddRows = False
        Me.dgvOcor.AllowUserToDeleteRows = False
        Me.dgvOcor.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.dgvOcor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvOcor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOcor.Location = New System.Drawing.Point(0, 0)
        Me.dgvOcor.Name = "dgvOcor"
        Me.dgvOcor.ReadOnly = True
        Me.dgvOcor.RowHeadersVisible = False
        Me.dgvOcor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOcor.Size = New System.Drawing.Size(439, 306)
        Me.dgvOcor.TabIndex = 3
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Location = New System.Drawing.Point(556, 50)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(450, 199)
        Me.TabControl3.TabIndex = 75
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.dgvPedido)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(442, 173)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Itens do Pedido"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'dgvPedido
        '
        Me.dgvPedido.AllowUserToAddRows = False
        Me.dgvPedido.AllowUserToDeleteRows = False
        Me.dgvPedido.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.dgvPedido.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvPedido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPedido.Location = New System.Drawing.Point(3, 3)
        Me.dgvPedido.Name = "dgvPedido"
        Me.dgvPedido.ReadOnly = True
        Me.dgvPedido.RowHeadersVisible = False
        Me.dgvPedido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedido.Size = New System.Drawing.Size(436, 167)
        Me.dgvPedido.TabIndex = 1
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.dgvPedidoTod)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(442, 173)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Itens do Pedido(Todos)"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'dgvPedidoTod
        '
        Me.dgvPedidoTod.AllowUserToAddRows = False
        Me.dgvPedidoTod.AllowUserToDeleteRows = False
        Me.dgvPedidoTod.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.dgvPedidoTod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvPedidoTod.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedidoTod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPedidoTod.Location = New System.Drawing.Point(0, 0)
        Me.dgvPedidoTod.Name = "dgvPedidoTod"
        Me.dgvPedidoTod.ReadOnly = True
        Me.dgvPedidoTod.RowHeadersVisible = False
        Me.dgvPedidoTod.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedidoTod.Size = New System.Drawing.Size(442, 173)
        Me.dgvPedidoTod.TabIndex = 2
        '
        'btnImpRel
        '
        Me.btnImpRel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnImpRel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImpRel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpRel.ForeColor = System.Drawing.Color.Black
        Me.btnImpRel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImpRel.Location = New System.Drawing.Point(785, 9)
        Me.btnImpRel.Name = "btnImpRel"
        Me.btnImpRel.Size = New System.Drawing.Size(88, 35)
        Me.btnImpRel.TabIndex = 78
        Me.btnImpRel.Text = "Pedido em Aberto"
        Me.btnImpRel.UseVisualStyleBackColor = True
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
        'chkItem
        '
        Me.chkItem.AutoSize = True
        Me.chkItem.BackColor = System.Drawing.Color.Transparent
        Me.chkItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkItem.ForeColor = System.Drawing.Color.Gold
        Me.chkItem.Location = New System.Drawing.Point(572, 19)
        Me.chkItem.Name = "chkItem"
        Me.chkItem.Size = New System.Drawing.Size(181, 17)
        Me.chkItem.TabIndex = 79
        Me.chkItem.Text = "Apresentar Itens do Pedido"
        Me.chkItem.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(900, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 35)
        Me.Button1.TabIndex = 80
        Me.Button1.Text = "Pedido em Aberto(Geral)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnRecCred
        '
        Me.btnRecCred.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRecCred.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnRecCred.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRecCred.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecCred.Location = New System.Drawing.Point(313, 312)
        Me.btnRecCred.Name = "btnRecCred"
        Me.btnRecCred.Size = New System.Drawing.Size(58, 45)
        Me.btnRecCred.TabIndex = 84
        Me.btnRecCred.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRecCred.UseVisualStyleBackColor = True
        '
        'Clientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.BackgroundImage = My.Resources.Resources.rain_icon
        Me.ClientSize = New System.Drawing.Size(1018, 671)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkItem)
        Me.Controls.Add(Me.btnImpRel)
        Me.Controls.Add(Me.TabControl3)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnPgtoPar)
        Me.Controls.Add(Me.btnCartaCob)
        Me.Controls.Add(Me.btnFicha)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnAlterar)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Clientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvContasR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvCtaPagas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgvEntregas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.dgvIE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.dgvOcor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.dgvPedidoTod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnAlterar As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents txtNomes As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSexo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtInsc_Est As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents mskCEP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskTelefone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCPF_CNPJ As System.Windows.Forms.MaskedTextBox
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
    Friend WithEvents txtSite As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents mskFax As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtContato As System.Windows.Forms.TextBox
    Friend WithEvents txtInsc_Mun As System.Windows.Forms.TextBox
    Friend WithEvents LabelIM As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnFicha As System.Windows.Forms.Button
    Friend WithEvents txtApelido As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCredito As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnCartaCob As System.Windows.Forms.Button
    Friend WithEvents btnPgtoPar As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents dtpRecebido As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtValRec As System.Windows.Forms.TextBox
    Friend WithEvents txtValDoc As System.Windows.Forms.TextBox
    Friend WithEvents btnConfirma As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbForma As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
End Class
