Partial Class Cupom
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cupom))
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtPFrete = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.btnEnviaSat = New System.Windows.Forms.Button
        Me.btnConSefaz = New System.Windows.Forms.Button
        Me.btnSangria = New System.Windows.Forms.Button
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtCupom = New System.Windows.Forms.TextBox
        Me.btnCC = New System.Windows.Forms.Button
        Me.txtTotBruto = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.btnStatusSAT = New System.Windows.Forms.Button
        Me.btnVerNFe = New System.Windows.Forms.Button
        Me.btnRecXML = New System.Windows.Forms.Button
        Me.btnEnvXML = New System.Windows.Forms.Button
        Me.txtDescPed = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtChavNFe = New System.Windows.Forms.TextBox
        Me.cmbCPF_CNPJ = New System.Windows.Forms.ComboBox
        Me.btnTCup = New System.Windows.Forms.Button
        Me.btnBuscaSAT = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dgvItens = New System.Windows.Forms.DataGridView
        Me.Button1 = New System.Windows.Forms.Button
        Me.dtpInicio = New System.Windows.Forms.DateTimePicker
        Me.lblImpresso = New System.Windows.Forms.Label
        Me.btnLPedido = New System.Windows.Forms.Button
        Me.txtTroco = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnCanCupom = New System.Windows.Forms.Button
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.mskCPF = New System.Windows.Forms.MaskedTextBox
        Me.txtDesconto = New System.Windows.Forms.TextBox
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.dtpData = New System.Windows.Forms.DateTimePicker
        Me.txtPedido = New System.Windows.Forms.TextBox
        Me.btnEmitir = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dgvPgto = New System.Windows.Forms.DataGridView
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgvPedidos = New System.Windows.Forms.DataGridView
        Me.Label9 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnMudaSessao = New System.Windows.Forms.Button
        Me.btnImpSat = New System.Windows.Forms.Button
        Me.dtpDataImpI = New System.Windows.Forms.DateTimePicker
        Me.dtpDataImpF = New System.Windows.Forms.DateTimePicker
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.lblVencCertificado = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblCondNFe = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtDespAdic = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.txtFrete = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtUFTransp = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.txtMunTransp = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtEndTransp = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtIETransp = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.cmbTipCont = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.cmbIndPag = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.cmbPeso = New System.Windows.Forms.ComboBox
        Me.txtPesoTransp = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtVolumeTransp = New System.Windows.Forms.TextBox
        Me.txtNomeTransp = New System.Windows.Forms.TextBox
        Me.txtCNPJTransp = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbFrete = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbIndPres = New System.Windows.Forms.ComboBox
        Me.cmbNatOper = New System.Windows.Forms.ComboBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnCEP = New System.Windows.Forms.Button
        Me.txtEmailCli = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtNFeUF = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.btnMunicipio = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtNFeIM = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtNFeTel = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtNFeIE = New System.Windows.Forms.TextBox
        Me.txtNFeEnd = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtNFeCEP = New System.Windows.Forms.TextBox
        Me.txtNFeMun = New System.Windows.Forms.TextBox
        Me.txtNFeCMu = New System.Windows.Forms.TextBox
        Me.txtNFeBai = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtNFRef3 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtNFRef2 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtNFRef1 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.chkICM = New System.Windows.Forms.CheckBox
        Me.txtVlICMS = New System.Windows.Forms.TextBox
        Me.txtComplemento = New System.Windows.Forms.TextBox
        Me.btnValidar = New System.Windows.Forms.Button
        Me.Label54 = New System.Windows.Forms.Label
        Me.lblNFe = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtNFeObs = New System.Windows.Forms.TextBox
        Me.btnGerNFe = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtNumNota = New System.Windows.Forms.TextBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btnCancNFe = New System.Windows.Forms.Button
        Me.txtMotCancelamento = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtProtAutorizacao = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtNumNfe = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.btnUltEvento = New System.Windows.Forms.Button
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PicImp = New System.Windows.Forms.PictureBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvPgto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.PicImp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label12.Location = New System.Drawing.Point(15, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(327, 25)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "SUNota v1.2 - Frente de Caixa"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtPFrete)
        Me.Panel1.Controls.Add(Me.Label75)
        Me.Panel1.Controls.Add(Me.btnEnviaSat)
        Me.Panel1.Controls.Add(Me.btnConSefaz)
        Me.Panel1.Controls.Add(Me.btnSangria)
        Me.Panel1.Controls.Add(Me.Label55)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.txtCupom)
        Me.Panel1.Controls.Add(Me.btnCC)
        Me.Panel1.Controls.Add(Me.txtTotBruto)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.btnStatusSAT)
        Me.Panel1.Controls.Add(Me.btnVerNFe)
        Me.Panel1.Controls.Add(Me.btnRecXML)
        Me.Panel1.Controls.Add(Me.btnEnvXML)
        Me.Panel1.Controls.Add(Me.txtDescPed)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.txtChavNFe)
        Me.Panel1.Controls.Add(Me.cmbCPF_CNPJ)
        Me.Panel1.Controls.Add(Me.btnTCup)
        Me.Panel1.Controls.Add(Me.btnBuscaSAT)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.dtpFinal)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.dtpInicio)
        Me.Panel1.Controls.Add(Me.lblImpresso)
        Me.Panel1.Controls.Add(Me.btnLPedido)
        Me.Panel1.Controls.Add(Me.txtTroco)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.btnCanCupom)
        Me.Panel1.Controls.Add(Me.txtNome)
        Me.Panel1.Controls.Add(Me.mskCPF)
        Me.Panel1.Controls.Add(Me.txtDesconto)
        Me.Panel1.Controls.Add(Me.txtTotal)
        Me.Panel1.Controls.Add(Me.dtpData)
        Me.Panel1.Controls.Add(Me.txtPedido)
        Me.Panel1.Controls.Add(Me.btnEmitir)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(634, 701)
        Me.Panel1.TabIndex = 0
        '
        'txtPFrete
        '
        Me.txtPFrete.BackColor = System.Drawing.Color.LightCyan
        Me.txtPFrete.Enabled = False
        Me.txtPFrete.Location = New System.Drawing.Point(325, 134)
        Me.txtPFrete.MaxLength = 10
        Me.txtPFrete.Name = "txtPFrete"
        Me.txtPFrete.Size = New System.Drawing.Size(53, 21)
        Me.txtPFrete.TabIndex = 50
        Me.txtPFrete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(283, 137)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(37, 13)
        Me.Label75.TabIndex = 49
        Me.Label75.Text = "Frete:"
        '
        'btnEnviaSat
        '
        Me.btnEnviaSat.BackColor = System.Drawing.Color.Chartreuse
        Me.btnEnviaSat.BackgroundImage = My.Resources.Resources._9716_64x64
        Me.btnEnviaSat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEnviaSat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnviaSat.ForeColor = System.Drawing.Color.Red
        Me.btnEnviaSat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnviaSat.Location = New System.Drawing.Point(598, 170)
        Me.btnEnviaSat.Name = "btnEnviaSat"
        Me.btnEnviaSat.Size = New System.Drawing.Size(30, 24)
        Me.btnEnviaSat.TabIndex = 48
        Me.btnEnviaSat.UseVisualStyleBackColor = False
        '
        'btnConSefaz
        '
        Me.btnConSefaz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConSefaz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConSefaz.ForeColor = System.Drawing.Color.Red
        Me.btnConSefaz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConSefaz.Location = New System.Drawing.Point(376, 57)
        Me.btnConSefaz.Name = "btnConSefaz"
        Me.btnConSefaz.Size = New System.Drawing.Size(27, 24)
        Me.btnConSefaz.TabIndex = 47
        Me.btnConSefaz.Text = "?"
        Me.btnConSefaz.UseVisualStyleBackColor = True
        '
        'btnSangria
        '
        Me.btnSangria.BackgroundImage = My.Resources.Resources.Escala
        Me.btnSangria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSangria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSangria.ForeColor = System.Drawing.Color.Black
        Me.btnSangria.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSangria.Location = New System.Drawing.Point(534, 515)
        Me.btnSangria.Name = "btnSangria"
        Me.btnSangria.Size = New System.Drawing.Size(85, 45)
        Me.btnSangria.TabIndex = 46
        Me.btnSangria.Text = "&Sangria"
        Me.btnSangria.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnSangria.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(14, 60)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(54, 13)
        Me.Label55.TabIndex = 45
        Me.Label55.Text = "Num NFe:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(166, 176)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(84, 13)
        Me.Label53.TabIndex = 44
        Me.Label53.Text = "Num NCFe/SAT:"
        '
        'txtCupom
        '
        Me.txtCupom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCupom.Enabled = False
        Me.txtCupom.Location = New System.Drawing.Point(254, 173)
        Me.txtCupom.MaxLength = 40
        Me.txtCupom.Name = "txtCupom"
        Me.txtCupom.Size = New System.Drawing.Size(338, 21)
        Me.txtCupom.TabIndex = 43
        '
        'btnCC
        '
        Me.btnCC.BackgroundImage = My.Resources.Resources.document_icon
        Me.btnCC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCC.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCC.ForeColor = System.Drawing.Color.Black
        Me.btnCC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCC.Location = New System.Drawing.Point(353, 619)
        Me.btnCC.Name = "btnCC"
        Me.btnCC.Size = New System.Drawing.Size(85, 45)
        Me.btnCC.TabIndex = 42
        Me.btnCC.Text = "Carta de Correção"
        Me.btnCC.UseVisualStyleBackColor = True
        '
        'txtTotBruto
        '
        Me.txtTotBruto.Enabled = False
        Me.txtTotBruto.Location = New System.Drawing.Point(77, 134)
        Me.txtTotBruto.MaxLength = 10
        Me.txtTotBruto.Name = "txtTotBruto"
        Me.txtTotBruto.Size = New System.Drawing.Size(78, 21)
        Me.txtTotBruto.TabIndex = 41
        Me.txtTotBruto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(14, 137)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(63, 13)
        Me.Label50.TabIndex = 40
        Me.Label50.Text = "Tot Bruto:"
        '
        'btnStatusSAT
        '
        Me.btnStatusSAT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnStatusSAT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStatusSAT.ForeColor = System.Drawing.Color.Blue
        Me.btnStatusSAT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStatusSAT.Location = New System.Drawing.Point(444, 567)
        Me.btnStatusSAT.Name = "btnStatusSAT"
        Me.btnStatusSAT.Size = New System.Drawing.Size(85, 45)
        Me.btnStatusSAT.TabIndex = 39
        Me.btnStatusSAT.Text = "Estatus SAT"
        Me.btnStatusSAT.UseVisualStyleBackColor = True
        '
        'btnVerNFe
        '
        Me.btnVerNFe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnVerNFe.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerNFe.ForeColor = System.Drawing.Color.Black
        Me.btnVerNFe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerNFe.Location = New System.Drawing.Point(409, 51)
        Me.btnVerNFe.Name = "btnVerNFe"
        Me.btnVerNFe.Size = New System.Drawing.Size(69, 30)
        Me.btnVerNFe.TabIndex = 38
        Me.btnVerNFe.Text = "Revalidar"
        Me.btnVerNFe.UseVisualStyleBackColor = True
        '
        'btnRecXML
        '
        Me.btnRecXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRecXML.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecXML.ForeColor = System.Drawing.Color.Maroon
        Me.btnRecXML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRecXML.Location = New System.Drawing.Point(559, 51)
        Me.btnRecXML.Name = "btnRecXML"
        Me.btnRecXML.Size = New System.Drawing.Size(69, 30)
        Me.btnRecXML.TabIndex = 37
        Me.btnRecXML.Text = "Receber"
        Me.btnRecXML.UseVisualStyleBackColor = True
        '
        'btnEnvXML
        '
        Me.btnEnvXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEnvXML.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnvXML.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnEnvXML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnvXML.Location = New System.Drawing.Point(484, 51)
        Me.btnEnvXML.Name = "btnEnvXML"
        Me.btnEnvXML.Size = New System.Drawing.Size(69, 30)
        Me.btnEnvXML.TabIndex = 36
        Me.btnEnvXML.Text = "Enviar"
        Me.btnEnvXML.UseVisualStyleBackColor = True
        '
        'txtDescPed
        '
        Me.txtDescPed.Enabled = False
        Me.txtDescPed.Location = New System.Drawing.Point(550, 134)
        Me.txtDescPed.MaxLength = 10
        Me.txtDescPed.Name = "txtDescPed"
        Me.txtDescPed.Size = New System.Drawing.Size(78, 21)
        Me.txtDescPed.TabIndex = 35
        Me.txtDescPed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(501, 137)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(43, 13)
        Me.Label39.TabIndex = 34
        Me.Label39.Text = "% Ped:"
        '
        'txtChavNFe
        '
        Me.txtChavNFe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtChavNFe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChavNFe.Location = New System.Drawing.Point(74, 57)
        Me.txtChavNFe.MaxLength = 40
        Me.txtChavNFe.Name = "txtChavNFe"
        Me.txtChavNFe.ReadOnly = True
        Me.txtChavNFe.Size = New System.Drawing.Size(296, 21)
        Me.txtChavNFe.TabIndex = 33
        '
        'cmbCPF_CNPJ
        '
        Me.cmbCPF_CNPJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCPF_CNPJ.Enabled = False
        Me.cmbCPF_CNPJ.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCPF_CNPJ.FormattingEnabled = True
        Me.cmbCPF_CNPJ.Items.AddRange(New Object() {"CPF", "CNPJ"})
        Me.cmbCPF_CNPJ.Location = New System.Drawing.Point(17, 95)
        Me.cmbCPF_CNPJ.Name = "cmbCPF_CNPJ"
        Me.cmbCPF_CNPJ.Size = New System.Drawing.Size(53, 22)
        Me.cmbCPF_CNPJ.TabIndex = 32
        '
        'btnTCup
        '
        Me.btnTCup.BackgroundImage = My.Resources.Resources._9716_64x64
        Me.btnTCup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnTCup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTCup.ForeColor = System.Drawing.Color.Maroon
        Me.btnTCup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTCup.Location = New System.Drawing.Point(535, 567)
        Me.btnTCup.Name = "btnTCup"
        Me.btnTCup.Size = New System.Drawing.Size(85, 45)
        Me.btnTCup.TabIndex = 31
        Me.btnTCup.Text = "&Transf. Cupons"
        Me.btnTCup.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTCup.UseVisualStyleBackColor = True
        '
        'btnBuscaSAT
        '
        Me.btnBuscaSAT.BackgroundImage = My.Resources.Resources.Escala
        Me.btnBuscaSAT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscaSAT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscaSAT.ForeColor = System.Drawing.Color.Maroon
        Me.btnBuscaSAT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscaSAT.Location = New System.Drawing.Point(353, 567)
        Me.btnBuscaSAT.Name = "btnBuscaSAT"
        Me.btnBuscaSAT.Size = New System.Drawing.Size(85, 45)
        Me.btnBuscaSAT.TabIndex = 29
        Me.btnBuscaSAT.Text = "Reimprimir"
        Me.btnBuscaSAT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscaSAT.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(353, 677)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Periodo:"
        '
        'dtpFinal
        '
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(513, 673)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(106, 21)
        Me.dtpFinal.TabIndex = 26
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvItens)
        Me.GroupBox4.Location = New System.Drawing.Point(14, 203)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(617, 297)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Itens do Pedido"
        '
        'dgvItens
        '
        Me.dgvItens.AllowUserToAddRows = False
        Me.dgvItens.AllowUserToDeleteRows = False
        Me.dgvItens.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvItens.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvItens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItens.Location = New System.Drawing.Point(3, 17)
        Me.dgvItens.Name = "dgvItens"
        Me.dgvItens.ReadOnly = True
        Me.dgvItens.RowHeadersVisible = False
        Me.dgvItens.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItens.Size = New System.Drawing.Size(611, 277)
        Me.dgvItens.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Image = My.Resources.Resources.door_in
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(444, 619)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(176, 45)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "&Sair"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dtpInicio
        '
        Me.dtpInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicio.Location = New System.Drawing.Point(401, 673)
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.Size = New System.Drawing.Size(106, 21)
        Me.dtpInicio.TabIndex = 14
        '
        'lblImpresso
        '
        Me.lblImpresso.AutoSize = True
        Me.lblImpresso.BackColor = System.Drawing.Color.Transparent
        Me.lblImpresso.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpresso.ForeColor = System.Drawing.Color.DarkRed
        Me.lblImpresso.Location = New System.Drawing.Point(459, 25)
        Me.lblImpresso.Name = "lblImpresso"
        Me.lblImpresso.Size = New System.Drawing.Size(62, 14)
        Me.lblImpresso.TabIndex = 13
        Me.lblImpresso.Text = "-----------"
        '
        'btnLPedido
        '
        Me.btnLPedido.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLPedido.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnLPedido.Image = My.Resources.Resources.magnifier
        Me.btnLPedido.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLPedido.Location = New System.Drawing.Point(216, 16)
        Me.btnLPedido.Name = "btnLPedido"
        Me.btnLPedido.Size = New System.Drawing.Size(93, 32)
        Me.btnLPedido.TabIndex = 11
        Me.btnLPedido.Text = "&Carregar"
        Me.btnLPedido.UseVisualStyleBackColor = True
        '
        'txtTroco
        '
        Me.txtTroco.Enabled = False
        Me.txtTroco.Location = New System.Drawing.Point(424, 134)
        Me.txtTroco.MaxLength = 10
        Me.txtTroco.Name = "txtTroco"
        Me.txtTroco.Size = New System.Drawing.Size(72, 21)
        Me.txtTroco.TabIndex = 10
        Me.txtTroco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(382, 137)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Troco:"
        '
        'btnCanCupom
        '
        Me.btnCanCupom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCanCupom.ForeColor = System.Drawing.Color.Red
        Me.btnCanCupom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCanCupom.Location = New System.Drawing.Point(444, 515)
        Me.btnCanCupom.Name = "btnCanCupom"
        Me.btnCanCupom.Size = New System.Drawing.Size(85, 45)
        Me.btnCanCupom.TabIndex = 8
        Me.btnCanCupom.Text = "&Cancelar Cupom SAT"
        Me.btnCanCupom.UseVisualStyleBackColor = True
        '
        'txtNome
        '
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Enabled = False
        Me.txtNome.Location = New System.Drawing.Point(249, 96)
        Me.txtNome.MaxLength = 40
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(379, 21)
        Me.txtNome.TabIndex = 5
        '
        'mskCPF
        '
        Me.mskCPF.Enabled = False
        Me.mskCPF.Location = New System.Drawing.Point(76, 96)
        Me.mskCPF.Name = "mskCPF"
        Me.mskCPF.Size = New System.Drawing.Size(112, 21)
        Me.mskCPF.TabIndex = 4
        '
        'txtDesconto
        '
        Me.txtDesconto.BackColor = System.Drawing.Color.Khaki
        Me.txtDesconto.Enabled = False
        Me.txtDesconto.Location = New System.Drawing.Point(199, 134)
        Me.txtDesconto.MaxLength = 10
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.Size = New System.Drawing.Size(76, 21)
        Me.txtDesconto.TabIndex = 3
        Me.txtDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal
        '
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(82, 173)
        Me.txtTotal.MaxLength = 10
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(78, 21)
        Me.txtTotal.TabIndex = 2
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpData
        '
        Me.dtpData.Enabled = False
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(361, 22)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(92, 21)
        Me.dtpData.TabIndex = 1
        '
        'txtPedido
        '
        Me.txtPedido.Enabled = False
        Me.txtPedido.Location = New System.Drawing.Point(116, 23)
        Me.txtPedido.MaxLength = 10
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.Size = New System.Drawing.Size(87, 21)
        Me.txtPedido.TabIndex = 0
        '
        'btnEmitir
        '
        Me.btnEmitir.BackgroundImage = My.Resources.Resources.EmitindoCupom
        Me.btnEmitir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmitir.Enabled = False
        Me.btnEmitir.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmitir.ForeColor = System.Drawing.Color.Blue
        Me.btnEmitir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmitir.Location = New System.Drawing.Point(353, 515)
        Me.btnEmitir.Name = "btnEmitir"
        Me.btnEmitir.Size = New System.Drawing.Size(85, 45)
        Me.btnEmitir.TabIndex = 6
        Me.btnEmitir.Text = "&Imprimir Cupom"
        Me.btnEmitir.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dgvPgto)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 514)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(333, 176)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Forma de Pgto:"
        '
        'dgvPgto
        '
        Me.dgvPgto.AllowUserToAddRows = False
        Me.dgvPgto.AllowUserToDeleteRows = False
        Me.dgvPgto.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvPgto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPgto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPgto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPgto.Enabled = False
        Me.dgvPgto.Location = New System.Drawing.Point(3, 17)
        Me.dgvPgto.Name = "dgvPgto"
        Me.dgvPgto.ReadOnly = True
        Me.dgvPgto.RowHeadersVisible = False
        Me.dgvPgto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPgto.Size = New System.Drawing.Size(327, 156)
        Me.dgvPgto.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(194, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Cliente:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(163, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Desc:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Total Liq.:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(318, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Data:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Num. do Pedido:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvPedidos)
        Me.GroupBox2.Location = New System.Drawing.Point(652, 45)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(401, 205)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pedidos Realizados (Dê um duplo clique para Selecionar o Pedido)"
        '
        'dgvPedidos
        '
        Me.dgvPedidos.AllowUserToAddRows = False
        Me.dgvPedidos.AllowUserToDeleteRows = False
        Me.dgvPedidos.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvPedidos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedidos.ColumnHeadersVisible = False
        Me.dgvPedidos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPedidos.Location = New System.Drawing.Point(3, 17)
        Me.dgvPedidos.Name = "dgvPedidos"
        Me.dgvPedidos.ReadOnly = True
        Me.dgvPedidos.RowHeadersVisible = False
        Me.dgvPedidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedidos.Size = New System.Drawing.Size(395, 185)
        Me.dgvPedidos.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(752, 265)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 18)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "0.00"
        Me.Label9.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(727, 306)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Falha Sessão SAT"
        '
        'btnMudaSessao
        '
        Me.btnMudaSessao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnMudaSessao.Enabled = False
        Me.btnMudaSessao.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMudaSessao.ForeColor = System.Drawing.Color.Black
        Me.btnMudaSessao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMudaSessao.Location = New System.Drawing.Point(656, 295)
        Me.btnMudaSessao.Name = "btnMudaSessao"
        Me.btnMudaSessao.Size = New System.Drawing.Size(65, 35)
        Me.btnMudaSessao.TabIndex = 30
        Me.btnMudaSessao.UseVisualStyleBackColor = True
        '
        'btnImpSat
        '
        Me.btnImpSat.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnImpSat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImpSat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpSat.ForeColor = System.Drawing.Color.Black
        Me.btnImpSat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImpSat.Location = New System.Drawing.Point(967, 295)
        Me.btnImpSat.Name = "btnImpSat"
        Me.btnImpSat.Size = New System.Drawing.Size(65, 35)
        Me.btnImpSat.TabIndex = 31
        Me.btnImpSat.UseVisualStyleBackColor = True
        '
        'dtpDataImpI
        '
        Me.dtpDataImpI.Enabled = False
        Me.dtpDataImpI.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataImpI.Location = New System.Drawing.Point(713, 19)
        Me.dtpDataImpI.Name = "dtpDataImpI"
        Me.dtpDataImpI.Size = New System.Drawing.Size(106, 21)
        Me.dtpDataImpI.TabIndex = 32
        '
        'dtpDataImpF
        '
        Me.dtpDataImpF.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataImpF.Location = New System.Drawing.Point(846, 19)
        Me.dtpDataImpF.Name = "dtpDataImpF"
        Me.dtpDataImpF.Size = New System.Drawing.Size(106, 21)
        Me.dtpDataImpF.TabIndex = 34
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(652, 348)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(401, 394)
        Me.TabControl1.TabIndex = 35
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lblVencCertificado)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.lblCondNFe)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(393, 368)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "Emitente"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lblVencCertificado
        '
        Me.lblVencCertificado.AutoSize = True
        Me.lblVencCertificado.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVencCertificado.ForeColor = System.Drawing.Color.Blue
        Me.lblVencCertificado.Location = New System.Drawing.Point(194, 266)
        Me.lblVencCertificado.Name = "lblVencCertificado"
        Me.lblVencCertificado.Size = New System.Drawing.Size(16, 16)
        Me.lblVencCertificado.TabIndex = 11
        Me.lblVencCertificado.Text = ".."
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(21, 267)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(167, 14)
        Me.Label52.TabIndex = 10
        Me.Label52.Text = "Certificado Vencendo em.."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(245, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(51, 13)
        Me.Label38.TabIndex = 9
        Me.Label38.Text = "Label38"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(166, 200)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(44, 13)
        Me.Label37.TabIndex = 8
        Me.Label37.Text = "Label37"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(21, 200)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(44, 13)
        Me.Label36.TabIndex = 7
        Me.Label36.Text = "Label36"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(166, 162)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 6
        Me.Label35.Text = "Label35"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(21, 162)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(44, 13)
        Me.Label34.TabIndex = 5
        Me.Label34.Text = "Label34"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(166, 126)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(44, 13)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Label33"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(21, 126)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(44, 13)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Label32"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(21, 94)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(44, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Label31"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(21, 59)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(44, 13)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Label30"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(21, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(51, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Label28"
        '
        'lblCondNFe
        '
        Me.lblCondNFe.AutoSize = True
        Me.lblCondNFe.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCondNFe.Location = New System.Drawing.Point(245, 338)
        Me.lblCondNFe.Name = "lblCondNFe"
        Me.lblCondNFe.Size = New System.Drawing.Size(51, 13)
        Me.lblCondNFe.TabIndex = 42
        Me.lblCondNFe.Text = "Condição"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtDespAdic)
        Me.TabPage2.Controls.Add(Me.Label62)
        Me.TabPage2.Controls.Add(Me.txtFrete)
        Me.TabPage2.Controls.Add(Me.Label61)
        Me.TabPage2.Controls.Add(Me.txtUFTransp)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.txtMunTransp)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.txtEndTransp)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.txtIETransp)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.cmbTipCont)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.cmbIndPag)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.cmbPeso)
        Me.TabPage2.Controls.Add(Me.txtPesoTransp)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.txtVolumeTransp)
        Me.TabPage2.Controls.Add(Me.txtNomeTransp)
        Me.TabPage2.Controls.Add(Me.txtCNPJTransp)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.cmbFrete)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.cmbIndPres)
        Me.TabPage2.Controls.Add(Me.cmbNatOper)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(393, 368)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tipo"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtDespAdic
        '
        Me.txtDespAdic.Location = New System.Drawing.Point(297, 336)
        Me.txtDespAdic.MaxLength = 10
        Me.txtDespAdic.Name = "txtDespAdic"
        Me.txtDespAdic.Size = New System.Drawing.Size(79, 21)
        Me.txtDespAdic.TabIndex = 76
        Me.txtDespAdic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.ForeColor = System.Drawing.Color.Blue
        Me.Label62.Location = New System.Drawing.Point(187, 339)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(89, 13)
        Me.Label62.TabIndex = 75
        Me.Label62.Text = "Desp. Adicionais:"
        '
        'txtFrete
        '
        Me.txtFrete.Location = New System.Drawing.Point(92, 336)
        Me.txtFrete.MaxLength = 10
        Me.txtFrete.Name = "txtFrete"
        Me.txtFrete.Size = New System.Drawing.Size(79, 21)
        Me.txtFrete.TabIndex = 74
        Me.txtFrete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label61.Location = New System.Drawing.Point(6, 339)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(79, 13)
        Me.Label61.TabIndex = 73
        Me.Label61.Text = "Valor do Frete:"
        '
        'txtUFTransp
        '
        Me.txtUFTransp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUFTransp.Location = New System.Drawing.Point(337, 274)
        Me.txtUFTransp.MaxLength = 2
        Me.txtUFTransp.Name = "txtUFTransp"
        Me.txtUFTransp.Size = New System.Drawing.Size(39, 21)
        Me.txtUFTransp.TabIndex = 72
        Me.txtUFTransp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label60.Location = New System.Drawing.Point(304, 277)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(24, 13)
        Me.Label60.TabIndex = 71
        Me.Label60.Text = "UF:"
        '
        'txtMunTransp
        '
        Me.txtMunTransp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMunTransp.Location = New System.Drawing.Point(60, 274)
        Me.txtMunTransp.MaxLength = 30
        Me.txtMunTransp.Name = "txtMunTransp"
        Me.txtMunTransp.Size = New System.Drawing.Size(227, 21)
        Me.txtMunTransp.TabIndex = 70
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label59.Location = New System.Drawing.Point(6, 277)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(48, 13)
        Me.Label59.TabIndex = 69
        Me.Label59.Text = "Muncipio"
        '
        'txtEndTransp
        '
        Me.txtEndTransp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEndTransp.Location = New System.Drawing.Point(49, 245)
        Me.txtEndTransp.MaxLength = 60
        Me.txtEndTransp.Name = "txtEndTransp"
        Me.txtEndTransp.Size = New System.Drawing.Size(327, 21)
        Me.txtEndTransp.TabIndex = 68
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label58.Location = New System.Drawing.Point(6, 248)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 13)
        Me.Label58.TabIndex = 67
        Me.Label58.Text = "End.:"
        '
        'txtIETransp
        '
        Me.txtIETransp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIETransp.Location = New System.Drawing.Point(278, 181)
        Me.txtIETransp.MaxLength = 20
        Me.txtIETransp.Name = "txtIETransp"
        Me.txtIETransp.Size = New System.Drawing.Size(98, 21)
        Me.txtIETransp.TabIndex = 66
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label56.Location = New System.Drawing.Point(220, 184)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(53, 13)
        Me.Label56.TabIndex = 65
        Me.Label56.Text = "Insc Est.:"
        '
        'cmbTipCont
        '
        Me.cmbTipCont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipCont.FormattingEnabled = True
        Me.cmbTipCont.Items.AddRange(New Object() {"1– Contribuinte ICMS;", "2– Contribuinte isento de Inscrição Estadual;", "9– Não Contribuinte"})
        Me.cmbTipCont.Location = New System.Drawing.Point(105, 116)
        Me.cmbTipCont.Name = "cmbTipCont"
        Me.cmbTipCont.Size = New System.Drawing.Size(271, 21)
        Me.cmbTipCont.TabIndex = 59
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 119)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(88, 13)
        Me.Label48.TabIndex = 58
        Me.Label48.Text = "Ind. Destinatário"
        '
        'cmbIndPag
        '
        Me.cmbIndPag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndPag.FormattingEnabled = True
        Me.cmbIndPag.Items.AddRange(New Object() {"0 - Pagamento à Vista", "1 - Pagamento à Prazo"})
        Me.cmbIndPag.Location = New System.Drawing.Point(125, 147)
        Me.cmbIndPag.Name = "cmbIndPag"
        Me.cmbIndPag.Size = New System.Drawing.Size(251, 21)
        Me.cmbIndPag.TabIndex = 57
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 150)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(113, 13)
        Me.Label47.TabIndex = 56
        Me.Label47.Text = "Forma de Pagamento:"
        '
        'cmbPeso
        '
        Me.cmbPeso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeso.FormattingEnabled = True
        Me.cmbPeso.Items.AddRange(New Object() {"Kg", "Gr"})
        Me.cmbPeso.Location = New System.Drawing.Point(307, 307)
        Me.cmbPeso.Name = "cmbPeso"
        Me.cmbPeso.Size = New System.Drawing.Size(69, 21)
        Me.cmbPeso.TabIndex = 55
        '
        'txtPesoTransp
        '
        Me.txtPesoTransp.Location = New System.Drawing.Point(235, 304)
        Me.txtPesoTransp.MaxLength = 6
        Me.txtPesoTransp.Name = "txtPesoTransp"
        Me.txtPesoTransp.Size = New System.Drawing.Size(43, 21)
        Me.txtPesoTransp.TabIndex = 54
        Me.txtPesoTransp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label27.Location = New System.Drawing.Point(187, 307)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(42, 13)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "Peso..:"
        '
        'txtVolumeTransp
        '
        Me.txtVolumeTransp.Location = New System.Drawing.Point(84, 304)
        Me.txtVolumeTransp.MaxLength = 4
        Me.txtVolumeTransp.Name = "txtVolumeTransp"
        Me.txtVolumeTransp.Size = New System.Drawing.Size(79, 21)
        Me.txtVolumeTransp.TabIndex = 52
        Me.txtVolumeTransp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNomeTransp
        '
        Me.txtNomeTransp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeTransp.Location = New System.Drawing.Point(86, 215)
        Me.txtNomeTransp.MaxLength = 60
        Me.txtNomeTransp.Name = "txtNomeTransp"
        Me.txtNomeTransp.Size = New System.Drawing.Size(290, 21)
        Me.txtNomeTransp.TabIndex = 51
        '
        'txtCNPJTransp
        '
        Me.txtCNPJTransp.Location = New System.Drawing.Point(100, 181)
        Me.txtCNPJTransp.MaxLength = 20
        Me.txtCNPJTransp.Name = "txtCNPJTransp"
        Me.txtCNPJTransp.Size = New System.Drawing.Size(117, 21)
        Me.txtCNPJTransp.TabIndex = 50
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label26.Location = New System.Drawing.Point(6, 307)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 13)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "Qtd. Volumes:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label25.Location = New System.Drawing.Point(6, 218)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(74, 13)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Nome Transp:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label24.Location = New System.Drawing.Point(6, 184)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(95, 13)
        Me.Label24.TabIndex = 47
        Me.Label24.Text = "CNPJ/CPF Transp:"
        '
        'cmbFrete
        '
        Me.cmbFrete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrete.FormattingEnabled = True
        Me.cmbFrete.Items.AddRange(New Object() {"0– Por conta do emitente;", "1– Por conta do destinatário/remetente;", "2– Por conta de terceiros;", "9– Sem frete. (V2.0)"})
        Me.cmbFrete.Location = New System.Drawing.Point(105, 86)
        Me.cmbFrete.Name = "cmbFrete"
        Me.cmbFrete.Size = New System.Drawing.Size(271, 21)
        Me.cmbFrete.TabIndex = 46
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 89)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(33, 13)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "Frete"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 54)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 13)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Cond. Impressão:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Operação:"
        '
        'cmbIndPres
        '
        Me.cmbIndPres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndPres.FormattingEnabled = True
        Me.cmbIndPres.Items.AddRange(New Object() {"1 - Operação presencial;", "2 - Operação não presencial, pela Internet;", "3 - Operação não presencial, Teleatendimento;", "4 - NFC-e em operação com entrega em domicílio;", "5 - Operação presencial, fora do estabelecimento;", "9 - Operação não presencial, outros."})
        Me.cmbIndPres.Location = New System.Drawing.Point(105, 51)
        Me.cmbIndPres.Name = "cmbIndPres"
        Me.cmbIndPres.Size = New System.Drawing.Size(271, 21)
        Me.cmbIndPres.TabIndex = 41
        '
        'cmbNatOper
        '
        Me.cmbNatOper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNatOper.FormattingEnabled = True
        Me.cmbNatOper.Items.AddRange(New Object() {"Venda de Mercadorias", "Devolução de Mercadorias", "Remessa para troca em Garantia", "Remessa de Mercadoria", "Retorno de Demonstração", "Simples Remessa", "Venda de Ativo Imobilizado", "Nota Fiscal decorrente de Cupom ECF/NFCe", "Baixa de Estoque", "Compra de Material para Uso ou Consumo"})
        Me.cmbNatOper.Location = New System.Drawing.Point(70, 17)
        Me.cmbNatOper.Name = "cmbNatOper"
        Me.cmbNatOper.Size = New System.Drawing.Size(306, 21)
        Me.cmbNatOper.TabIndex = 40
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnCEP)
        Me.TabPage1.Controls.Add(Me.txtEmailCli)
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.TabPage1.Controls.Add(Me.txtNFeUF)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.btnMunicipio)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtNFeIM)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtNFeTel)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txtNFeIE)
        Me.TabPage1.Controls.Add(Me.txtNFeEnd)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtNFeCEP)
        Me.TabPage1.Controls.Add(Me.txtNFeMun)
        Me.TabPage1.Controls.Add(Me.txtNFeCMu)
        Me.TabPage1.Controls.Add(Me.txtNFeBai)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(393, 368)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Destinatário"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnCEP
        '
        Me.btnCEP.BackgroundImage = My.Resources.Resources.map_icon
        Me.btnCEP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCEP.Location = New System.Drawing.Point(341, 74)
        Me.btnCEP.Name = "btnCEP"
        Me.btnCEP.Size = New System.Drawing.Size(25, 26)
        Me.btnCEP.TabIndex = 43
        Me.btnCEP.UseVisualStyleBackColor = True
        '
        'txtEmailCli
        '
        Me.txtEmailCli.BackColor = System.Drawing.SystemColors.Info
        Me.txtEmailCli.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmailCli.Location = New System.Drawing.Point(12, 300)
        Me.txtEmailCli.MaxLength = 60
        Me.txtEmailCli.Name = "txtEmailCli"
        Me.txtEmailCli.Size = New System.Drawing.Size(348, 21)
        Me.txtEmailCli.TabIndex = 42
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label57.Location = New System.Drawing.Point(9, 284)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(31, 13)
        Me.Label57.TabIndex = 41
        Me.Label57.Text = "Email"
        '
        'txtNFeUF
        '
        Me.txtNFeUF.Enabled = False
        Me.txtNFeUF.Location = New System.Drawing.Point(12, 122)
        Me.txtNFeUF.MaxLength = 2
        Me.txtNFeUF.Name = "txtNFeUF"
        Me.txtNFeUF.Size = New System.Drawing.Size(37, 21)
        Me.txtNFeUF.TabIndex = 40
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(9, 106)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(40, 13)
        Me.Label49.TabIndex = 39
        Me.Label49.Text = "Estado"
        '
        'btnMunicipio
        '
        Me.btnMunicipio.Location = New System.Drawing.Point(229, 113)
        Me.btnMunicipio.Name = "btnMunicipio"
        Me.btnMunicipio.Size = New System.Drawing.Size(123, 46)
        Me.btnMunicipio.TabIndex = 29
        Me.btnMunicipio.Text = "Pesquisar Municipios"
        Me.btnMunicipio.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(125, 233)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 13)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Insc. Municipal"
        '
        'txtNFeIM
        '
        Me.txtNFeIM.Location = New System.Drawing.Point(128, 249)
        Me.txtNFeIM.MaxLength = 9
        Me.txtNFeIM.Name = "txtNFeIM"
        Me.txtNFeIM.Size = New System.Drawing.Size(93, 21)
        Me.txtNFeIM.TabIndex = 33
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(257, 233)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 13)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Tel:"
        '
        'txtNFeTel
        '
        Me.txtNFeTel.Location = New System.Drawing.Point(260, 249)
        Me.txtNFeTel.MaxLength = 15
        Me.txtNFeTel.Name = "txtNFeTel"
        Me.txtNFeTel.Size = New System.Drawing.Size(100, 21)
        Me.txtNFeTel.TabIndex = 34
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 233)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Insc. Estadual"
        '
        'txtNFeIE
        '
        Me.txtNFeIE.Location = New System.Drawing.Point(12, 249)
        Me.txtNFeIE.MaxLength = 12
        Me.txtNFeIE.Name = "txtNFeIE"
        Me.txtNFeIE.Size = New System.Drawing.Size(93, 21)
        Me.txtNFeIE.TabIndex = 32
        '
        'txtNFeEnd
        '
        Me.txtNFeEnd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNFeEnd.Location = New System.Drawing.Point(12, 26)
        Me.txtNFeEnd.MaxLength = 60
        Me.txtNFeEnd.Name = "txtNFeEnd"
        Me.txtNFeEnd.Size = New System.Drawing.Size(348, 21)
        Me.txtNFeEnd.TabIndex = 26
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(252, 61)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "CEP:"
        '
        'txtNFeCEP
        '
        Me.txtNFeCEP.Location = New System.Drawing.Point(249, 77)
        Me.txtNFeCEP.MaxLength = 9
        Me.txtNFeCEP.Name = "txtNFeCEP"
        Me.txtNFeCEP.Size = New System.Drawing.Size(88, 21)
        Me.txtNFeCEP.TabIndex = 28
        '
        'txtNFeMun
        '
        Me.txtNFeMun.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNFeMun.Enabled = False
        Me.txtNFeMun.Location = New System.Drawing.Point(12, 202)
        Me.txtNFeMun.MaxLength = 30
        Me.txtNFeMun.Name = "txtNFeMun"
        Me.txtNFeMun.Size = New System.Drawing.Size(348, 21)
        Me.txtNFeMun.TabIndex = 31
        '
        'txtNFeCMu
        '
        Me.txtNFeCMu.Enabled = False
        Me.txtNFeCMu.Location = New System.Drawing.Point(12, 162)
        Me.txtNFeCMu.MaxLength = 9
        Me.txtNFeCMu.Name = "txtNFeCMu"
        Me.txtNFeCMu.Size = New System.Drawing.Size(77, 21)
        Me.txtNFeCMu.TabIndex = 30
        '
        'txtNFeBai
        '
        Me.txtNFeBai.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNFeBai.Location = New System.Drawing.Point(12, 77)
        Me.txtNFeBai.MaxLength = 20
        Me.txtNFeBai.Name = "txtNFeBai"
        Me.txtNFeBai.Size = New System.Drawing.Size(231, 21)
        Me.txtNFeBai.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 146)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Cod. Mun:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 186)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Mun.:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Bair:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "End:"
        '
        'TabPage4
        '
        Me.TabPage4.BackgroundImage = My.Resources.Resources.nfe
        Me.TabPage4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Controls.Add(Me.txtNFRef3)
        Me.TabPage4.Controls.Add(Me.Label46)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.txtNFRef2)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.txtNFRef1)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.chkICM)
        Me.TabPage4.Controls.Add(Me.txtVlICMS)
        Me.TabPage4.Controls.Add(Me.txtComplemento)
        Me.TabPage4.Controls.Add(Me.btnValidar)
        Me.TabPage4.Controls.Add(Me.Label54)
        Me.TabPage4.Controls.Add(Me.lblNFe)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.txtNFeObs)
        Me.TabPage4.Controls.Add(Me.btnGerNFe)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.txtNumNota)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(393, 368)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Gerar NFe"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Blue
        Me.Label51.Location = New System.Drawing.Point(10, 251)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(20, 13)
        Me.Label51.TabIndex = 53
        Me.Label51.Text = "3ª"
        '
        'txtNFRef3
        '
        Me.txtNFRef3.BackColor = System.Drawing.Color.Beige
        Me.txtNFRef3.Location = New System.Drawing.Point(36, 248)
        Me.txtNFRef3.MaxLength = 44
        Me.txtNFRef3.Name = "txtNFRef3"
        Me.txtNFRef3.Size = New System.Drawing.Size(333, 21)
        Me.txtNFRef3.TabIndex = 52
        Me.txtNFRef3.WordWrap = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(10, 224)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(20, 13)
        Me.Label46.TabIndex = 51
        Me.Label46.Text = "2ª"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(10, 197)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(20, 13)
        Me.Label45.TabIndex = 50
        Me.Label45.Text = "1ª"
        '
        'txtNFRef2
        '
        Me.txtNFRef2.BackColor = System.Drawing.Color.Beige
        Me.txtNFRef2.Location = New System.Drawing.Point(36, 221)
        Me.txtNFRef2.MaxLength = 44
        Me.txtNFRef2.Name = "txtNFRef2"
        Me.txtNFRef2.Size = New System.Drawing.Size(333, 21)
        Me.txtNFRef2.TabIndex = 43
        Me.txtNFRef2.WordWrap = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(10, 173)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(337, 13)
        Me.Label44.TabIndex = 48
        Me.Label44.Text = "Para Devolução/Troca informe o Chave da NF-e de Entrada"
        '
        'txtNFRef1
        '
        Me.txtNFRef1.BackColor = System.Drawing.Color.Beige
        Me.txtNFRef1.Location = New System.Drawing.Point(36, 194)
        Me.txtNFRef1.MaxLength = 44
        Me.txtNFRef1.Name = "txtNFRef1"
        Me.txtNFRef1.Size = New System.Drawing.Size(333, 21)
        Me.txtNFRef1.TabIndex = 42
        Me.txtNFRef1.WordWrap = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Maroon
        Me.Label40.Location = New System.Drawing.Point(6, 126)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(155, 13)
        Me.Label40.TabIndex = 46
        Me.Label40.Text = "Mensagem complementar"
        '
        'chkICM
        '
        Me.chkICM.AutoSize = True
        Me.chkICM.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkICM.ForeColor = System.Drawing.Color.Blue
        Me.chkICM.Location = New System.Drawing.Point(13, 294)
        Me.chkICM.Name = "chkICM"
        Me.chkICM.Size = New System.Drawing.Size(192, 18)
        Me.chkICM.TabIndex = 64
        Me.chkICM.Text = "Destacar ICM na Nota(Dev)"
        Me.chkICM.UseVisualStyleBackColor = True
        '
        'txtVlICMS
        '
        Me.txtVlICMS.BackColor = System.Drawing.Color.Honeydew
        Me.txtVlICMS.Enabled = False
        Me.txtVlICMS.Location = New System.Drawing.Point(283, 292)
        Me.txtVlICMS.MaxLength = 10
        Me.txtVlICMS.Name = "txtVlICMS"
        Me.txtVlICMS.Size = New System.Drawing.Size(79, 21)
        Me.txtVlICMS.TabIndex = 63
        Me.txtVlICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtComplemento
        '
        Me.txtComplemento.Location = New System.Drawing.Point(9, 144)
        Me.txtComplemento.MaxLength = 200
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Size = New System.Drawing.Size(360, 21)
        Me.txtComplemento.TabIndex = 45
        Me.txtComplemento.WordWrap = False
        '
        'btnValidar
        '
        Me.btnValidar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnValidar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValidar.ForeColor = System.Drawing.Color.Red
        Me.btnValidar.Image = My.Resources.Resources.lightning
        Me.btnValidar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnValidar.Location = New System.Drawing.Point(298, 6)
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.Size = New System.Drawing.Size(68, 35)
        Me.btnValidar.TabIndex = 44
        Me.btnValidar.Text = "Validar NF-e"
        Me.btnValidar.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Blue
        Me.Label54.Location = New System.Drawing.Point(206, 295)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(71, 13)
        Me.Label54.TabIndex = 62
        Me.Label54.Text = "Valor ICMS:"
        '
        'lblNFe
        '
        Me.lblNFe.AutoSize = True
        Me.lblNFe.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNFe.ForeColor = System.Drawing.Color.Green
        Me.lblNFe.Location = New System.Drawing.Point(166, 53)
        Me.lblNFe.Name = "lblNFe"
        Me.lblNFe.Size = New System.Drawing.Size(19, 13)
        Me.lblNFe.TabIndex = 43
        Me.lblNFe.Text = "..."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 78)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(73, 13)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Observação.."
        '
        'txtNFeObs
        '
        Me.txtNFeObs.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNFeObs.Enabled = False
        Me.txtNFeObs.Location = New System.Drawing.Point(9, 96)
        Me.txtNFeObs.MaxLength = 200
        Me.txtNFeObs.Name = "txtNFeObs"
        Me.txtNFeObs.Size = New System.Drawing.Size(360, 21)
        Me.txtNFeObs.TabIndex = 41
        Me.txtNFeObs.WordWrap = False
        '
        'btnGerNFe
        '
        Me.btnGerNFe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnGerNFe.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGerNFe.Location = New System.Drawing.Point(0, 327)
        Me.btnGerNFe.Name = "btnGerNFe"
        Me.btnGerNFe.Size = New System.Drawing.Size(393, 41)
        Me.btnGerNFe.TabIndex = 44
        Me.btnGerNFe.Text = "&Gerar NFe"
        Me.btnGerNFe.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 53)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 13)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "Próxima Nota:"
        '
        'txtNumNota
        '
        Me.txtNumNota.Enabled = False
        Me.txtNumNota.Location = New System.Drawing.Point(98, 50)
        Me.txtNumNota.MaxLength = 9
        Me.txtNumNota.Name = "txtNumNota"
        Me.txtNumNota.Size = New System.Drawing.Size(62, 21)
        Me.txtNumNota.TabIndex = 38
        Me.txtNumNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Controls.Add(Me.btnCancNFe)
        Me.TabPage5.Controls.Add(Me.txtMotCancelamento)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Controls.Add(Me.txtProtAutorizacao)
        Me.TabPage5.Controls.Add(Me.Label42)
        Me.TabPage5.Controls.Add(Me.txtNumNfe)
        Me.TabPage5.Controls.Add(Me.Label41)
        Me.TabPage5.ForeColor = System.Drawing.Color.Maroon
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(393, 368)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Cancelar"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 190)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(345, 131)
        Me.GroupBox3.TabIndex = 48
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Regra do Cancelamento"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Thistle
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(3, 17)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(339, 111)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "Atualmente o prazo máximo para cancelamento de uma NF-e é de 168 horas (7 dias), c" & _
            "ontado a partir da autorização de uso."
        '
        'btnCancNFe
        '
        Me.btnCancNFe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnCancNFe.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancNFe.Location = New System.Drawing.Point(0, 327)
        Me.btnCancNFe.Name = "btnCancNFe"
        Me.btnCancNFe.Size = New System.Drawing.Size(393, 41)
        Me.btnCancNFe.TabIndex = 47
        Me.btnCancNFe.Text = "&Processar Cancelamento de NFe"
        Me.btnCancNFe.UseVisualStyleBackColor = True
        '
        'txtMotCancelamento
        '
        Me.txtMotCancelamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotCancelamento.Location = New System.Drawing.Point(15, 143)
        Me.txtMotCancelamento.MaxLength = 60
        Me.txtMotCancelamento.Name = "txtMotCancelamento"
        Me.txtMotCancelamento.Size = New System.Drawing.Size(345, 21)
        Me.txtMotCancelamento.TabIndex = 46
        Me.txtMotCancelamento.WordWrap = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Red
        Me.Label43.Location = New System.Drawing.Point(12, 124)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(164, 14)
        Me.Label43.TabIndex = 45
        Me.Label43.Text = "Motivo do Cancelamento:"
        '
        'txtProtAutorizacao
        '
        Me.txtProtAutorizacao.BackColor = System.Drawing.SystemColors.Info
        Me.txtProtAutorizacao.Location = New System.Drawing.Point(15, 85)
        Me.txtProtAutorizacao.MaxLength = 25
        Me.txtProtAutorizacao.Name = "txtProtAutorizacao"
        Me.txtProtAutorizacao.Size = New System.Drawing.Size(345, 21)
        Me.txtProtAutorizacao.TabIndex = 44
        Me.txtProtAutorizacao.WordWrap = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Green
        Me.Label42.Location = New System.Drawing.Point(12, 66)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(213, 14)
        Me.Label42.TabIndex = 43
        Me.Label42.Text = "Numero do Protocolo de Autorização:"
        '
        'txtNumNfe
        '
        Me.txtNumNfe.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.txtNumNfe.Location = New System.Drawing.Point(15, 30)
        Me.txtNumNfe.MaxLength = 44
        Me.txtNumNfe.Name = "txtNumNfe"
        Me.txtNumNfe.Size = New System.Drawing.Size(345, 21)
        Me.txtNumNfe.TabIndex = 42
        Me.txtNumNfe.Visible = False
        Me.txtNumNfe.WordWrap = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(12, 11)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(147, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Numero da NF-e (Chave):"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.btnUltEvento)
        Me.TabPage6.Controls.Add(Me.Label74)
        Me.TabPage6.Controls.Add(Me.Label73)
        Me.TabPage6.Controls.Add(Me.Label72)
        Me.TabPage6.Controls.Add(Me.Label71)
        Me.TabPage6.Controls.Add(Me.Label70)
        Me.TabPage6.Controls.Add(Me.Label69)
        Me.TabPage6.Controls.Add(Me.Label68)
        Me.TabPage6.Controls.Add(Me.Label67)
        Me.TabPage6.Controls.Add(Me.Label66)
        Me.TabPage6.Controls.Add(Me.Label65)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(393, 368)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Eventos"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'btnUltEvento
        '
        Me.btnUltEvento.Location = New System.Drawing.Point(88, 282)
        Me.btnUltEvento.Name = "btnUltEvento"
        Me.btnUltEvento.Size = New System.Drawing.Size(182, 35)
        Me.btnUltEvento.TabIndex = 10
        Me.btnUltEvento.Text = "&Abrir Último Evento"
        Me.btnUltEvento.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Blue
        Me.Label74.Location = New System.Drawing.Point(47, 222)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(19, 13)
        Me.Label74.TabIndex = 9
        Me.Label74.Text = "..."
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(76, 170)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(19, 14)
        Me.Label73.TabIndex = 8
        Me.Label73.Text = "..."
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Blue
        Me.Label72.Location = New System.Drawing.Point(131, 118)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(19, 14)
        Me.Label72.TabIndex = 7
        Me.Label72.Text = "..."
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Blue
        Me.Label71.Location = New System.Drawing.Point(50, 73)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(19, 13)
        Me.Label71.TabIndex = 6
        Me.Label71.Text = "..."
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(96, 26)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(19, 14)
        Me.Label70.TabIndex = 5
        Me.Label70.Text = "..."
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(5, 222)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(36, 13)
        Me.Label69.TabIndex = 4
        Me.Label69.Text = "Num.:"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(5, 171)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(65, 13)
        Me.Label68.TabIndex = 3
        Me.Label68.Text = "Ult. Evento:"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.Red
        Me.Label67.Location = New System.Drawing.Point(5, 119)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(120, 13)
        Me.Label67.TabIndex = 2
        Me.Label67.Text = "Data de Cancelamento:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(5, 73)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(39, 13)
        Me.Label66.TabIndex = 1
        Me.Label66.Text = "Num. :"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(5, 26)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(85, 13)
        Me.Label65.TabIndex = 0
        Me.Label65.Text = "NFe Gerada em:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(661, 265)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(81, 18)
        Me.Label29.TabIndex = 37
        Me.Label29.Text = "SAT/NFCe:"
        '
        'PrintDocument1
        '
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
        'PicImp
        '
        Me.PicImp.Image = My.Resources.Resources.SU_Logo
        Me.PicImp.Location = New System.Drawing.Point(397, 4)
        Me.PicImp.Name = "PicImp"
        Me.PicImp.Size = New System.Drawing.Size(149, 36)
        Me.PicImp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicImp.TabIndex = 19
        Me.PicImp.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(864, 265)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(39, 18)
        Me.Label63.TabIndex = 39
        Me.Label63.Text = "NFe:"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Label64.Location = New System.Drawing.Point(912, 265)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(43, 18)
        Me.Label64.TabIndex = 38
        Me.Label64.Text = "0.00"
        Me.Label64.Visible = False
        '
        'Cupom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.BackgroundImage = My.Resources.Resources.rain_icon
        Me.ClientSize = New System.Drawing.Size(1065, 749)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.dtpDataImpF)
        Me.Controls.Add(Me.dtpDataImpI)
        Me.Controls.Add(Me.btnImpSat)
        Me.Controls.Add(Me.btnMudaSessao)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PicImp)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Cupom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Emissão de Cupom Fiscal"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvPgto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.PicImp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnEmitir As System.Windows.Forms.Button
    Friend WithEvents dgvPgto As System.Windows.Forms.DataGridView
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents mskCPF As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDesconto As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPedido As System.Windows.Forms.TextBox
    Friend WithEvents btnCanCupom As System.Windows.Forms.Button
    Friend WithEvents txtTroco As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnLPedido As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblImpresso As System.Windows.Forms.Label
    Friend WithEvents dtpInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvItens As System.Windows.Forms.DataGridView
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PicImp As System.Windows.Forms.PictureBox
    Friend WithEvents btnBuscaSAT As System.Windows.Forms.Button
    Friend WithEvents btnTCup As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPedidos As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnMudaSessao As System.Windows.Forms.Button
    Friend WithEvents cmbCPF_CNPJ As System.Windows.Forms.ComboBox
    Friend WithEvents btnImpSat As System.Windows.Forms.Button
    Friend WithEvents dtpDataImpI As DateTimePicker
    Friend WithEvents dtpDataImpF As DateTimePicker
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblCondNFe As System.Windows.Forms.Label
    Friend WithEvents cmbIndPres As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNatOper As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNFeTel As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtNFeIE As System.Windows.Forms.TextBox
    Friend WithEvents txtNFeEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtNFeCEP As System.Windows.Forms.TextBox
    Friend WithEvents txtNFeMun As System.Windows.Forms.TextBox
    Friend WithEvents txtNFeCMu As System.Windows.Forms.TextBox
    Friend WithEvents txtNFeBai As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnGerNFe As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNumNota As System.Windows.Forms.TextBox
    Friend WithEvents cmbPeso As System.Windows.Forms.ComboBox
    Friend WithEvents txtPesoTransp As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtVolumeTransp As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeTransp As System.Windows.Forms.TextBox
    Friend WithEvents txtCNPJTransp As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbFrete As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtNFeIM As System.Windows.Forms.TextBox
    Friend WithEvents btnMunicipio As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtNFeObs As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtChavNFe As System.Windows.Forms.TextBox
    Friend WithEvents lblNFe As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtDescPed As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents btnValidar As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents btnCancNFe As System.Windows.Forms.Button
    Friend WithEvents txtMotCancelamento As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtProtAutorizacao As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtNumNfe As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtNFRef1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNFRef2 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents btnRecXML As System.Windows.Forms.Button
    Friend WithEvents btnEnvXML As System.Windows.Forms.Button
    Friend WithEvents btnVerNFe As System.Windows.Forms.Button
    Friend WithEvents cmbIndPag As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents btnStatusSAT As System.Windows.Forms.Button
    Friend WithEvents cmbTipCont As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtNFeUF As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtTotBruto As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtNFRef3 As System.Windows.Forms.TextBox
    Friend WithEvents btnCC As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents txtVlICMS As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents chkICM As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtCupom As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtIETransp As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
End Class
