<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Conf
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtEndRepli = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnLogo = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtFrete = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtNumNFCe = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtNumNFe = New System.Windows.Forms.TextBox()
        Me.dtpCertificado = New System.Windows.Forms.DateTimePicker()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCofinsAliq = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtPisAliq = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCofinsAliqNFe = New System.Windows.Forms.TextBox()
        Me.txtPisAliqNFe = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAlicota = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCofinsNFe = New System.Windows.Forms.TextBox()
        Me.txtPisNFe = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtICMSNFe = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbModoNFe = New System.Windows.Forms.ComboBox()
        Me.txtLayoutNFe = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtLayoutSat = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCofins = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPis = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtICMS = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSenhaEmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPorta = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodVinc = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCodAtiv = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtIE = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbImpressora = New System.Windows.Forms.ComboBox()
        Me.PicFoto = New System.Windows.Forms.PictureBox()
        Me.txtSerSMTP = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mskTelefone = New System.Windows.Forms.MaskedTextBox()
        Me.mskCNPJ = New System.Windows.Forms.MaskedTextBox()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.txtRazao = New System.Windows.Forms.TextBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAlterar = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtEndRepli)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.btnLogo)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txtSenhaEmail)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtPorta)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtCodVinc)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtCodAtiv)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtIE)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.cmbImpressora)
        Me.GroupBox1.Controls.Add(Me.PicFoto)
        Me.GroupBox1.Controls.Add(Me.txtSerSMTP)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtEmail)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.mskTelefone)
        Me.GroupBox1.Controls.Add(Me.mskCNPJ)
        Me.GroupBox1.Controls.Add(Me.txtEndereco)
        Me.GroupBox1.Controls.Add(Me.txtRazao)
        Me.GroupBox1.Controls.Add(Me.txtNome)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(513, 612)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados do Cliente Utilizador"
        '
        'txtEndRepli
        '
        Me.txtEndRepli.BackColor = System.Drawing.Color.PowderBlue
        Me.txtEndRepli.Enabled = False
        Me.txtEndRepli.Location = New System.Drawing.Point(299, 325)
        Me.txtEndRepli.MaxLength = 20
        Me.txtEndRepli.Name = "txtEndRepli"
        Me.txtEndRepli.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEndRepli.Size = New System.Drawing.Size(203, 21)
        Me.txtEndRepli.TabIndex = 37
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(195, 327)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(104, 14)
        Me.Label31.TabIndex = 36
        Me.Label31.Text = "End p/Replicação:"
        '
        'btnLogo
        '
        Me.btnLogo.BackgroundImage = Global.SYREVEL.My.Resources.Resources.tick
        Me.btnLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLogo.Enabled = False
        Me.btnLogo.Location = New System.Drawing.Point(195, 360)
        Me.btnLogo.Name = "btnLogo"
        Me.btnLogo.Size = New System.Drawing.Size(39, 23)
        Me.btnLogo.TabIndex = 35
        Me.btnLogo.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtFrete)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.txtNumNFCe)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.txtNumNFe)
        Me.GroupBox2.Controls.Add(Me.dtpCertificado)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtCofinsAliq)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtPisAliq)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtCofinsAliqNFe)
        Me.GroupBox2.Controls.Add(Me.txtPisAliqNFe)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.txtAlicota)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtCofinsNFe)
        Me.GroupBox2.Controls.Add(Me.txtPisNFe)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtICMSNFe)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.cmbModoNFe)
        Me.GroupBox2.Controls.Add(Me.txtLayoutNFe)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtLayoutSat)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtCofins)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtPis)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtICMS)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 389)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(493, 217)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Códigos de Tributação"
        '
        'txtFrete
        '
        Me.txtFrete.Enabled = False
        Me.txtFrete.Location = New System.Drawing.Point(404, 89)
        Me.txtFrete.MaxLength = 4
        Me.txtFrete.Name = "txtFrete"
        Me.txtFrete.Size = New System.Drawing.Size(69, 21)
        Me.txtFrete.TabIndex = 58
        Me.txtFrete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(349, 92)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 13)
        Me.Label30.TabIndex = 57
        Me.Label30.Text = "Vl Frete:"
        '
        'txtNumNFCe
        '
        Me.txtNumNFCe.BackColor = System.Drawing.SystemColors.Info
        Me.txtNumNFCe.Enabled = False
        Me.txtNumNFCe.Location = New System.Drawing.Point(421, 52)
        Me.txtNumNFCe.MaxLength = 4
        Me.txtNumNFCe.Name = "txtNumNFCe"
        Me.txtNumNFCe.Size = New System.Drawing.Size(52, 21)
        Me.txtNumNFCe.TabIndex = 56
        Me.txtNumNFCe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Maroon
        Me.Label29.Location = New System.Drawing.Point(321, 55)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(95, 13)
        Me.Label29.TabIndex = 55
        Me.Label29.Text = "Sequência NFCe"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(339, 189)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(91, 13)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "Sequência NFe:"
        '
        'txtNumNFe
        '
        Me.txtNumNFe.Enabled = False
        Me.txtNumNFe.Location = New System.Drawing.Point(433, 186)
        Me.txtNumNFe.MaxLength = 4
        Me.txtNumNFe.Name = "txtNumNFe"
        Me.txtNumNFe.Size = New System.Drawing.Size(52, 21)
        Me.txtNumNFe.TabIndex = 53
        Me.txtNumNFe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dtpCertificado
        '
        Me.dtpCertificado.Enabled = False
        Me.dtpCertificado.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCertificado.Location = New System.Drawing.Point(222, 91)
        Me.dtpCertificado.Name = "dtpCertificado"
        Me.dtpCertificado.Size = New System.Drawing.Size(106, 21)
        Me.dtpCertificado.TabIndex = 52
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 97)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(207, 13)
        Me.Label25.TabIndex = 51
        Me.Label25.Text = "Data de Venc. do Certificado Digital:"
        '
        'txtCofinsAliq
        '
        Me.txtCofinsAliq.Enabled = False
        Me.txtCofinsAliq.Location = New System.Drawing.Point(179, 52)
        Me.txtCofinsAliq.MaxLength = 4
        Me.txtCofinsAliq.Name = "txtCofinsAliq"
        Me.txtCofinsAliq.Size = New System.Drawing.Size(52, 21)
        Me.txtCofinsAliq.TabIndex = 50
        Me.txtCofinsAliq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(110, 55)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 13)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "% COFINS:"
        '
        'txtPisAliq
        '
        Me.txtPisAliq.Enabled = False
        Me.txtPisAliq.Location = New System.Drawing.Point(48, 52)
        Me.txtPisAliq.MaxLength = 4
        Me.txtPisAliq.Name = "txtPisAliq"
        Me.txtPisAliq.Size = New System.Drawing.Size(52, 21)
        Me.txtPisAliq.TabIndex = 48
        Me.txtPisAliq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(1, 55)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 13)
        Me.Label27.TabIndex = 47
        Me.Label27.Text = "% PIS:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(129, 189)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(85, 13)
        Me.Label23.TabIndex = 44
        Me.Label23.Text = "% COFINS NFe:"
        '
        'txtCofinsAliqNFe
        '
        Me.txtCofinsAliqNFe.Enabled = False
        Me.txtCofinsAliqNFe.Location = New System.Drawing.Point(220, 186)
        Me.txtCofinsAliqNFe.MaxLength = 4
        Me.txtCofinsAliqNFe.Name = "txtCofinsAliqNFe"
        Me.txtCofinsAliqNFe.Size = New System.Drawing.Size(52, 21)
        Me.txtCofinsAliqNFe.TabIndex = 43
        Me.txtCofinsAliqNFe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPisAliqNFe
        '
        Me.txtPisAliqNFe.Enabled = False
        Me.txtPisAliqNFe.Location = New System.Drawing.Point(73, 186)
        Me.txtPisAliqNFe.MaxLength = 4
        Me.txtPisAliqNFe.Name = "txtPisAliqNFe"
        Me.txtPisAliqNFe.Size = New System.Drawing.Size(52, 21)
        Me.txtPisAliqNFe.TabIndex = 42
        Me.txtPisAliqNFe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(4, 189)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 13)
        Me.Label24.TabIndex = 41
        Me.Label24.Text = "% PIS NFe:"
        '
        'txtAlicota
        '
        Me.txtAlicota.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtAlicota.Enabled = False
        Me.txtAlicota.Location = New System.Drawing.Point(93, 128)
        Me.txtAlicota.MaxLength = 6
        Me.txtAlicota.Name = "txtAlicota"
        Me.txtAlicota.Size = New System.Drawing.Size(81, 21)
        Me.txtAlicota.TabIndex = 38
        Me.txtAlicota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Maroon
        Me.Label22.Location = New System.Drawing.Point(6, 131)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(81, 13)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "Alícota Simples:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(266, 162)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 13)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "COFINS NFe:"
        '
        'txtCofinsNFe
        '
        Me.txtCofinsNFe.Enabled = False
        Me.txtCofinsNFe.Location = New System.Drawing.Point(343, 159)
        Me.txtCofinsNFe.MaxLength = 4
        Me.txtCofinsNFe.Name = "txtCofinsNFe"
        Me.txtCofinsNFe.Size = New System.Drawing.Size(52, 21)
        Me.txtCofinsNFe.TabIndex = 35
        Me.txtCofinsNFe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPisNFe
        '
        Me.txtPisNFe.Enabled = False
        Me.txtPisNFe.Location = New System.Drawing.Point(196, 159)
        Me.txtPisNFe.MaxLength = 4
        Me.txtPisNFe.Name = "txtPisNFe"
        Me.txtPisNFe.Size = New System.Drawing.Size(52, 21)
        Me.txtPisNFe.TabIndex = 34
        Me.txtPisNFe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(141, 162)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "PIS NFe:"
        '
        'txtICMSNFe
        '
        Me.txtICMSNFe.Enabled = False
        Me.txtICMSNFe.Location = New System.Drawing.Point(70, 159)
        Me.txtICMSNFe.MaxLength = 4
        Me.txtICMSNFe.Name = "txtICMSNFe"
        Me.txtICMSNFe.Size = New System.Drawing.Size(52, 21)
        Me.txtICMSNFe.TabIndex = 32
        Me.txtICMSNFe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(6, 162)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 13)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "ICMS NFe:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(206, 131)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Condição NFe"
        '
        'cmbModoNFe
        '
        Me.cmbModoNFe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModoNFe.Enabled = False
        Me.cmbModoNFe.FormattingEnabled = True
        Me.cmbModoNFe.Items.AddRange(New Object() {"1 - Produção", "2 - Homologação"})
        Me.cmbModoNFe.Location = New System.Drawing.Point(285, 128)
        Me.cmbModoNFe.Name = "cmbModoNFe"
        Me.cmbModoNFe.Size = New System.Drawing.Size(188, 21)
        Me.cmbModoNFe.TabIndex = 29
        '
        'txtLayoutNFe
        '
        Me.txtLayoutNFe.BackColor = System.Drawing.SystemColors.Info
        Me.txtLayoutNFe.Enabled = False
        Me.txtLayoutNFe.Location = New System.Drawing.Point(433, 159)
        Me.txtLayoutNFe.MaxLength = 4
        Me.txtLayoutNFe.Name = "txtLayoutNFe"
        Me.txtLayoutNFe.Size = New System.Drawing.Size(52, 21)
        Me.txtLayoutNFe.TabIndex = 28
        Me.txtLayoutNFe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(401, 162)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "NFe"
        '
        'txtLayoutSat
        '
        Me.txtLayoutSat.BackColor = System.Drawing.SystemColors.Info
        Me.txtLayoutSat.Enabled = False
        Me.txtLayoutSat.Location = New System.Drawing.Point(421, 25)
        Me.txtLayoutSat.MaxLength = 4
        Me.txtLayoutSat.Name = "txtLayoutSat"
        Me.txtLayoutSat.Size = New System.Drawing.Size(52, 21)
        Me.txtLayoutSat.TabIndex = 26
        Me.txtLayoutSat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(359, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "NCFe/SAT"
        '
        'txtCofins
        '
        Me.txtCofins.Enabled = False
        Me.txtCofins.Location = New System.Drawing.Point(285, 25)
        Me.txtCofins.MaxLength = 4
        Me.txtCofins.Name = "txtCofins"
        Me.txtCofins.Size = New System.Drawing.Size(52, 21)
        Me.txtCofins.TabIndex = 24
        Me.txtCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(230, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "COFINS:"
        '
        'txtPis
        '
        Me.txtPis.Enabled = False
        Me.txtPis.Location = New System.Drawing.Point(154, 25)
        Me.txtPis.MaxLength = 4
        Me.txtPis.Name = "txtPis"
        Me.txtPis.Size = New System.Drawing.Size(52, 21)
        Me.txtPis.TabIndex = 22
        Me.txtPis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(121, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "PIS:"
        '
        'txtICMS
        '
        Me.txtICMS.Enabled = False
        Me.txtICMS.Location = New System.Drawing.Point(48, 25)
        Me.txtICMS.MaxLength = 4
        Me.txtICMS.Name = "txtICMS"
        Me.txtICMS.Size = New System.Drawing.Size(52, 21)
        Me.txtICMS.TabIndex = 20
        Me.txtICMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "ICMS:"
        '
        'txtSenhaEmail
        '
        Me.txtSenhaEmail.BackColor = System.Drawing.SystemColors.Info
        Me.txtSenhaEmail.Enabled = False
        Me.txtSenhaEmail.Location = New System.Drawing.Point(380, 257)
        Me.txtSenhaEmail.MaxLength = 20
        Me.txtSenhaEmail.Name = "txtSenhaEmail"
        Me.txtSenhaEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenhaEmail.Size = New System.Drawing.Size(122, 21)
        Me.txtSenhaEmail.TabIndex = 33
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(327, 259)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 14)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Senha.."
        '
        'txtPorta
        '
        Me.txtPorta.BackColor = System.Drawing.SystemColors.Info
        Me.txtPorta.Enabled = False
        Me.txtPorta.Location = New System.Drawing.Point(54, 292)
        Me.txtPorta.MaxLength = 20
        Me.txtPorta.Name = "txtPorta"
        Me.txtPorta.Size = New System.Drawing.Size(125, 21)
        Me.txtPorta.TabIndex = 31
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 294)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 14)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Porta:"
        '
        'txtCodVinc
        '
        Me.txtCodVinc.BackColor = System.Drawing.Color.PowderBlue
        Me.txtCodVinc.Enabled = False
        Me.txtCodVinc.Location = New System.Drawing.Point(121, 218)
        Me.txtCodVinc.MaxLength = 400
        Me.txtCodVinc.Name = "txtCodVinc"
        Me.txtCodVinc.Size = New System.Drawing.Size(381, 21)
        Me.txtCodVinc.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 221)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Cód. Ativ Vinculação:"
        '
        'txtCodAtiv
        '
        Me.txtCodAtiv.BackColor = System.Drawing.Color.PowderBlue
        Me.txtCodAtiv.Enabled = False
        Me.txtCodAtiv.Location = New System.Drawing.Point(299, 179)
        Me.txtCodAtiv.MaxLength = 20
        Me.txtCodAtiv.Name = "txtCodAtiv"
        Me.txtCodAtiv.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCodAtiv.Size = New System.Drawing.Size(203, 21)
        Me.txtCodAtiv.TabIndex = 27
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(215, 182)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Cód. Ativ SAT:"
        '
        'txtIE
        '
        Me.txtIE.Enabled = False
        Me.txtIE.Location = New System.Drawing.Point(337, 139)
        Me.txtIE.MaxLength = 20
        Me.txtIE.Name = "txtIE"
        Me.txtIE.Size = New System.Drawing.Size(165, 21)
        Me.txtIE.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(274, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Insc. Est.:"
        '
        'cmbImpressora
        '
        Me.cmbImpressora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpressora.Enabled = False
        Me.cmbImpressora.FormattingEnabled = True
        Me.cmbImpressora.Items.AddRange(New Object() {"1  Bematech", "2  SAT", "3  NFC-e", "4  Manutenção"})
        Me.cmbImpressora.Location = New System.Drawing.Point(274, 362)
        Me.cmbImpressora.Name = "cmbImpressora"
        Me.cmbImpressora.Size = New System.Drawing.Size(208, 21)
        Me.cmbImpressora.TabIndex = 23
        '
        'PicFoto
        '
        Me.PicFoto.Image = Global.SYREVEL.My.Resources.Resources.Network_2_icon
        Me.PicFoto.Location = New System.Drawing.Point(9, 325)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(170, 58)
        Me.PicFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFoto.TabIndex = 20
        Me.PicFoto.TabStop = False
        '
        'txtSerSMTP
        '
        Me.txtSerSMTP.BackColor = System.Drawing.SystemColors.Info
        Me.txtSerSMTP.Enabled = False
        Me.txtSerSMTP.Location = New System.Drawing.Point(271, 292)
        Me.txtSerSMTP.MaxLength = 60
        Me.txtSerSMTP.Name = "txtSerSMTP"
        Me.txtSerSMTP.Size = New System.Drawing.Size(231, 21)
        Me.txtSerSMTP.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(192, 294)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 14)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Serv. SMTP:"
        '
        'txtEmail
        '
        Me.txtEmail.Enabled = False
        Me.txtEmail.Location = New System.Drawing.Point(45, 257)
        Me.txtEmail.MaxLength = 60
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(274, 21)
        Me.txtEmail.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 260)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Email."
        '
        'mskTelefone
        '
        Me.mskTelefone.Enabled = False
        Me.mskTelefone.Location = New System.Drawing.Point(68, 179)
        Me.mskTelefone.Mask = "(99) 0000-0000"
        Me.mskTelefone.Name = "mskTelefone"
        Me.mskTelefone.Size = New System.Drawing.Size(115, 21)
        Me.mskTelefone.TabIndex = 10
        '
        'mskCNPJ
        '
        Me.mskCNPJ.Enabled = False
        Me.mskCNPJ.Location = New System.Drawing.Point(50, 139)
        Me.mskCNPJ.Mask = "99,000,000/0000-00"
        Me.mskCNPJ.Name = "mskCNPJ"
        Me.mskCNPJ.Size = New System.Drawing.Size(133, 21)
        Me.mskCNPJ.TabIndex = 9
        '
        'txtEndereco
        '
        Me.txtEndereco.Enabled = False
        Me.txtEndereco.Location = New System.Drawing.Point(68, 99)
        Me.txtEndereco.MaxLength = 60
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(434, 21)
        Me.txtEndereco.TabIndex = 8
        '
        'txtRazao
        '
        Me.txtRazao.Enabled = False
        Me.txtRazao.Location = New System.Drawing.Point(50, 59)
        Me.txtRazao.MaxLength = 60
        Me.txtRazao.Name = "txtRazao"
        Me.txtRazao.Size = New System.Drawing.Size(452, 21)
        Me.txtRazao.TabIndex = 7
        '
        'txtNome
        '
        Me.txtNome.Enabled = False
        Me.txtNome.Location = New System.Drawing.Point(94, 20)
        Me.txtNome.MaxLength = 60
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(408, 21)
        Me.txtNome.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Telefone:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "CNPJ:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Endereço:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Razão:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome Fantasia:"
        '
        'btnAlterar
        '
        Me.btnAlterar.BackColor = System.Drawing.Color.Transparent
        Me.btnAlterar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAlterar.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlterar.ForeColor = System.Drawing.Color.Black
        Me.btnAlterar.Image = Global.SYREVEL.My.Resources.Resources.page_edit
        Me.btnAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAlterar.Location = New System.Drawing.Point(166, 630)
        Me.btnAlterar.Name = "btnAlterar"
        Me.btnAlterar.Size = New System.Drawing.Size(90, 50)
        Me.btnAlterar.TabIndex = 56
        Me.btnAlterar.Text = "&Alterar"
        Me.btnAlterar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAlterar.UseVisualStyleBackColor = False
        '
        'btnGravar
        '
        Me.btnGravar.BackColor = System.Drawing.Color.Transparent
        Me.btnGravar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGravar.Enabled = False
        Me.btnGravar.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGravar.ForeColor = System.Drawing.Color.Black
        Me.btnGravar.Image = Global.SYREVEL.My.Resources.Resources.disk_multiple
        Me.btnGravar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGravar.Location = New System.Drawing.Point(268, 630)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(90, 50)
        Me.btnGravar.TabIndex = 62
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGravar.UseVisualStyleBackColor = False
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.Transparent
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSair.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.ForeColor = System.Drawing.Color.Black
        Me.btnSair.Image = Global.SYREVEL.My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(435, 630)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(90, 50)
        Me.btnSair.TabIndex = 61
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.SYREVEL.My.Resources.Resources.SU_Logo
        Me.PictureBox1.Location = New System.Drawing.Point(12, 630)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(148, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 63
        Me.PictureBox1.TabStop = False
        '
        'Conf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(537, 691)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnAlterar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Conf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro do Sistema"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskTelefone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCNPJ As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents txtRazao As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAlterar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSerSMTP As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PicFoto As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbImpressora As System.Windows.Forms.ComboBox
    Friend WithEvents txtIE As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCodVinc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCodAtiv As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPorta As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSenhaEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCofins As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPis As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtICMS As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtLayoutSat As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLayoutNFe As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbModoNFe As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtCofinsNFe As System.Windows.Forms.TextBox
    Friend WithEvents txtPisNFe As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtICMSNFe As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtAlicota As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtCofinsAliq As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtPisAliq As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtCofinsAliqNFe As System.Windows.Forms.TextBox
    Friend WithEvents txtPisAliqNFe As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents dtpCertificado As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnLogo As System.Windows.Forms.Button
    Friend WithEvents txtNumNFCe As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtNumNFe As System.Windows.Forms.TextBox
    Friend WithEvents txtFrete As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtEndRepli As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
End Class
