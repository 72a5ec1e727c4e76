Partial Class Pedido
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pedido))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblDtRegPed = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPago = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtValPago = New System.Windows.Forms.TextBox()
        Me.cmbForma = New System.Windows.Forms.ComboBox()
        Me.dgvPgto = New System.Windows.Forms.DataGridView()
        Me.lblTotalNota = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtProduto = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtFator2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtFator1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtQtd = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblDescricao = New System.Windows.Forms.Label()
        Me.lblValUni = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PicFoto = New System.Windows.Forms.PictureBox()
        Me.dgvItens = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvEntrega = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvPagamentos = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtFrete = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblCarteira = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.PicSTCLi = New System.Windows.Forms.PictureBox()
        Me.txtPontoDeRefer = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbCPF = New System.Windows.Forms.ComboBox()
        Me.btnCEP = New System.Windows.Forms.Button()
        Me.btnCred = New System.Windows.Forms.Button()
        Me.lblCredito = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dtpDatEntrega = New System.Windows.Forms.DateTimePicker()
        Me.txtObs = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbTipoPed = New System.Windows.Forms.ComboBox()
        Me.cmbCond_ped = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.mskCEPEntre = New System.Windows.Forms.MaskedTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBaiEntre = New System.Windows.Forms.TextBox()
        Me.txtEndEntre = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.mskCPF = New System.Windows.Forms.MaskedTextBox()
        Me.lblEstatus = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.mskTelefone = New System.Windows.Forms.MaskedTextBox()
        Me.mskCEP = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.txtPedido = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpData = New System.Windows.Forms.DateTimePicker()
        Me.lblAtende = New System.Windows.Forms.Label()
        Me.txtQtdItem = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.dtpDatProg = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPedEntre = New System.Windows.Forms.Label()
        Me.lblStatPed = New System.Windows.Forms.Label()
        Me.txtNumAlt = New System.Windows.Forms.TextBox()
        Me.btnImpVale = New System.Windows.Forms.Button()
        Me.btnAguardaItem = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnEnviaPed = New System.Windows.Forms.Button()
        Me.btnRota = New System.Windows.Forms.Button()
        Me.btnCanRetira = New System.Windows.Forms.Button()
        Me.btnRetiraTot = New System.Windows.Forms.Button()
        Me.btnAjuste = New System.Windows.Forms.Button()
        Me.btnAtualiza = New System.Windows.Forms.Button()
        Me.btnProgItem = New System.Windows.Forms.Button()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.btnRetira = New System.Windows.Forms.Button()
        Me.btnDesconto = New System.Windows.Forms.Button()
        Me.btnAlterar = New System.Windows.Forms.Button()
        Me.picFotPro = New System.Windows.Forms.PictureBox()
        Me.btnPgto = New System.Windows.Forms.Button()
        Me.btnImpPEnt = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnObs = New System.Windows.Forms.Button()
        Me.lblFrete = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvPgto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvEntrega, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvPagamentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicSTCLi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFotPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblDtRegPed)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblPago)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtValPago)
        Me.GroupBox1.Controls.Add(Me.cmbForma)
        Me.GroupBox1.Controls.Add(Me.dgvPgto)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 538)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(465, 173)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Forma de Pgto:"
        '
        'lblDtRegPed
        '
        Me.lblDtRegPed.AutoSize = True
        Me.lblDtRegPed.BackColor = System.Drawing.Color.Transparent
        Me.lblDtRegPed.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDtRegPed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDtRegPed.Location = New System.Drawing.Point(279, 152)
        Me.lblDtRegPed.Name = "lblDtRegPed"
        Me.lblDtRegPed.Size = New System.Drawing.Size(20, 16)
        Me.lblDtRegPed.TabIndex = 45
        Me.lblDtRegPed.Text = "..."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(212, 152)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 16)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "DT Ped.:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 18)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Valor:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(94, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 18)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(7, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 18)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Troco:"
        '
        'lblPago
        '
        Me.lblPago.AutoSize = True
        Me.lblPago.BackColor = System.Drawing.Color.Transparent
        Me.lblPago.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPago.ForeColor = System.Drawing.Color.Blue
        Me.lblPago.Location = New System.Drawing.Point(93, 113)
        Me.lblPago.Name = "lblPago"
        Me.lblPago.Size = New System.Drawing.Size(19, 18)
        Me.lblPago.TabIndex = 40
        Me.lblPago.Text = "$"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 18)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Valor Pago:"
        '
        'txtValPago
        '
        Me.txtValPago.Enabled = False
        Me.txtValPago.Location = New System.Drawing.Point(98, 66)
        Me.txtValPago.Name = "txtValPago"
        Me.txtValPago.Size = New System.Drawing.Size(100, 23)
        Me.txtValPago.TabIndex = 2
        Me.txtValPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbForma
        '
        Me.cmbForma.BackColor = System.Drawing.SystemColors.Window
        Me.cmbForma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbForma.Enabled = False
        Me.cmbForma.FormattingEnabled = True
        Me.cmbForma.Location = New System.Drawing.Point(7, 32)
        Me.cmbForma.Name = "cmbForma"
        Me.cmbForma.Size = New System.Drawing.Size(202, 23)
        Me.cmbForma.TabIndex = 1
        '
        'dgvPgto
        '
        Me.dgvPgto.AllowUserToAddRows = False
        Me.dgvPgto.AllowUserToDeleteRows = False
        Me.dgvPgto.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvPgto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPgto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPgto.ColumnHeadersVisible = False
        Me.dgvPgto.Enabled = False
        Me.dgvPgto.Location = New System.Drawing.Point(215, 22)
        Me.dgvPgto.Name = "dgvPgto"
        Me.dgvPgto.ReadOnly = True
        Me.dgvPgto.RowHeadersVisible = False
        Me.dgvPgto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPgto.Size = New System.Drawing.Size(240, 119)
        Me.dgvPgto.TabIndex = 0
        '
        'lblTotalNota
        '
        Me.lblTotalNota.AutoSize = True
        Me.lblTotalNota.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalNota.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNota.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalNota.Location = New System.Drawing.Point(148, 505)
        Me.lblTotalNota.Name = "lblTotalNota"
        Me.lblTotalNota.Size = New System.Drawing.Size(24, 23)
        Me.lblTotalNota.TabIndex = 38
        Me.lblTotalNota.Text = "$"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 486)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 15)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Total:"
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
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(195, 484)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 18)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "$"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(151, 486)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 15)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "Desc.:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(48, 483)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(19, 19)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "$"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(9, 510)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(139, 17)
        Me.Label17.TabIndex = 55
        Me.Label17.Text = "(Total + Desc. + Frete):"
        '
        'txtProduto
        '
        Me.txtProduto.BackColor = System.Drawing.Color.LightCyan
        Me.txtProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProduto.Enabled = False
        Me.txtProduto.Location = New System.Drawing.Point(528, 477)
        Me.txtProduto.MaxLength = 60
        Me.txtProduto.Name = "txtProduto"
        Me.txtProduto.Size = New System.Drawing.Size(197, 20)
        Me.txtProduto.TabIndex = 13
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(528, 458)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 15)
        Me.Label23.TabIndex = 60
        Me.Label23.Text = "Produto"
        '
        'txtFator2
        '
        Me.txtFator2.BackColor = System.Drawing.Color.LightCyan
        Me.txtFator2.Location = New System.Drawing.Point(786, 476)
        Me.txtFator2.MaxLength = 60
        Me.txtFator2.Name = "txtFator2"
        Me.txtFator2.Size = New System.Drawing.Size(49, 20)
        Me.txtFator2.TabIndex = 15
        Me.txtFator2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFator2.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(787, 457)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 13)
        Me.Label24.TabIndex = 66
        Me.Label24.Text = "Fator 2"
        Me.Label24.Visible = False
        '
        'txtFator1
        '
        Me.txtFator1.BackColor = System.Drawing.Color.LightCyan
        Me.txtFator1.Location = New System.Drawing.Point(731, 476)
        Me.txtFator1.MaxLength = 60
        Me.txtFator1.Name = "txtFator1"
        Me.txtFator1.Size = New System.Drawing.Size(49, 20)
        Me.txtFator1.TabIndex = 14
        Me.txtFator1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFator1.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(731, 457)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 15)
        Me.Label25.TabIndex = 65
        Me.Label25.Text = "Fator 1"
        Me.Label25.Visible = False
        '
        'txtQtd
        '
        Me.txtQtd.BackColor = System.Drawing.Color.LightCyan
        Me.txtQtd.Enabled = False
        Me.txtQtd.Location = New System.Drawing.Point(850, 474)
        Me.txtQtd.MaxLength = 60
        Me.txtQtd.Name = "txtQtd"
        Me.txtQtd.Size = New System.Drawing.Size(49, 20)
        Me.txtQtd.TabIndex = 16
        Me.txtQtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(860, 455)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 15)
        Me.Label26.TabIndex = 64
        Me.Label26.Text = "Qtd.:"
        '
        'txtObservacao
        '
        Me.txtObservacao.BackColor = System.Drawing.Color.LightCyan
        Me.txtObservacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacao.Enabled = False
        Me.txtObservacao.Location = New System.Drawing.Point(600, 526)
        Me.txtObservacao.MaxLength = 40
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(299, 20)
        Me.txtObservacao.TabIndex = 17
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(600, 500)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(71, 15)
        Me.Label27.TabIndex = 68
        Me.Label27.Text = "Observação:"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.Location = New System.Drawing.Point(480, 581)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(526, 130)
        Me.dgv.TabIndex = 69
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.Color.LightCyan
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(528, 526)
        Me.txtCodigo.MaxLength = 40
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(66, 20)
        Me.txtCodigo.TabIndex = 71
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(528, 500)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(42, 15)
        Me.Label28.TabIndex = 72
        Me.Label28.Text = "Codigo"
        '
        'lblDescricao
        '
        Me.lblDescricao.AutoSize = True
        Me.lblDescricao.BackColor = System.Drawing.Color.Transparent
        Me.lblDescricao.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescricao.ForeColor = System.Drawing.Color.Black
        Me.lblDescricao.Location = New System.Drawing.Point(480, 557)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(125, 17)
        Me.lblDescricao.TabIndex = 73
        Me.lblDescricao.Text = "Descrição do Produto"
        '
        'lblValUni
        '
        Me.lblValUni.AutoSize = True
        Me.lblValUni.BackColor = System.Drawing.Color.Transparent
        Me.lblValUni.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValUni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValUni.Location = New System.Drawing.Point(913, 555)
        Me.lblValUni.Name = "lblValUni"
        Me.lblValUni.Size = New System.Drawing.Size(19, 18)
        Me.lblValUni.TabIndex = 74
        Me.lblValUni.Text = "$"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(9, 224)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(768, 230)
        Me.TabControl1.TabIndex = 86
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Silver
        Me.TabPage1.Controls.Add(Me.PicFoto)
        Me.TabPage1.Controls.Add(Me.dgvItens)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(760, 202)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Itens"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PicFoto
        '
        Me.PicFoto.BackColor = System.Drawing.Color.Transparent
        Me.PicFoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PicFoto.Image = My.Resources.Interr
        Me.PicFoto.Location = New System.Drawing.Point(6, 26)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(98, 155)
        Me.PicFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicFoto.TabIndex = 71
        Me.PicFoto.TabStop = False
        '
        'dgvItens
        '
        Me.dgvItens.AllowUserToAddRows = False
        Me.dgvItens.AllowUserToDeleteRows = False
        Me.dgvItens.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvItens.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvItens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItens.Location = New System.Drawing.Point(110, 3)
        Me.dgvItens.Name = "dgvItens"
        Me.dgvItens.ReadOnly = True
        Me.dgvItens.RowHeadersVisible = False
        Me.dgvItens.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItens.Size = New System.Drawing.Size(647, 196)
        Me.dgvItens.TabIndex = 21
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Silver
        Me.TabPage2.Controls.Add(Me.dgvEntrega)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(760, 202)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Retirados/Entregues"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvEntrega
        '
        Me.dgvEntrega.AllowUserToAddRows = False
        Me.dgvEntrega.AllowUserToDeleteRows = False
        Me.dgvEntrega.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvEntrega.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvEntrega.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEntrega.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEntrega.Location = New System.Drawing.Point(3, 3)
        Me.dgvEntrega.Name = "dgvEntrega"
        Me.dgvEntrega.ReadOnly = True
        Me.dgvEntrega.RowHeadersVisible = False
        Me.dgvEntrega.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntrega.Size = New System.Drawing.Size(754, 196)
        Me.dgvEntrega.TabIndex = 22
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvPagamentos)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(760, 202)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Registro de Pagamento"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvPagamentos
        '
        Me.dgvPagamentos.AllowUserToAddRows = False
        Me.dgvPagamentos.AllowUserToDeleteRows = False
        Me.dgvPagamentos.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvPagamentos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPagamentos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagamentos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPagamentos.Location = New System.Drawing.Point(0, 0)
        Me.dgvPagamentos.Name = "dgvPagamentos"
        Me.dgvPagamentos.ReadOnly = True
        Me.dgvPagamentos.RowHeadersVisible = False
        Me.dgvPagamentos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagamentos.Size = New System.Drawing.Size(760, 202)
        Me.dgvPagamentos.TabIndex = 22
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.txtFrete)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.lblCarteira)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.PicSTCLi)
        Me.Panel1.Controls.Add(Me.txtPontoDeRefer)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.cmbCPF)
        Me.Panel1.Controls.Add(Me.btnCEP)
        Me.Panel1.Controls.Add(Me.btnCred)
        Me.Panel1.Controls.Add(Me.lblCredito)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.dtpDatEntrega)
        Me.Panel1.Controls.Add(Me.txtObs)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.cmbTipoPed)
        Me.Panel1.Controls.Add(Me.cmbCond_ped)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.mskCEPEntre)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.txtBaiEntre)
        Me.Panel1.Controls.Add(Me.txtEndEntre)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.mskCPF)
        Me.Panel1.Controls.Add(Me.lblEstatus)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.mskTelefone)
        Me.Panel1.Controls.Add(Me.mskCEP)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtCidade)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtBairro)
        Me.Panel1.Controls.Add(Me.txtEndereco)
        Me.Panel1.Controls.Add(Me.txtNome)
        Me.Panel1.Controls.Add(Me.txtPedido)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.DtpData)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(9, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(768, 213)
        Me.Panel1.TabIndex = 18
        '
        'txtFrete
        '
        Me.txtFrete.Location = New System.Drawing.Point(714, 180)
        Me.txtFrete.Name = "txtFrete"
        Me.txtFrete.Size = New System.Drawing.Size(50, 21)
        Me.txtFrete.TabIndex = 72
        Me.txtFrete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Maroon
        Me.Label30.Location = New System.Drawing.Point(665, 181)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 17)
        Me.Label30.TabIndex = 86
        Me.Label30.Text = "Frete:"
        '
        'lblCarteira
        '
        Me.lblCarteira.AutoSize = True
        Me.lblCarteira.BackColor = System.Drawing.Color.Transparent
        Me.lblCarteira.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarteira.ForeColor = System.Drawing.Color.Maroon
        Me.lblCarteira.Location = New System.Drawing.Point(690, 9)
        Me.lblCarteira.Name = "lblCarteira"
        Me.lblCarteira.Size = New System.Drawing.Size(35, 14)
        Me.lblCarteira.TabIndex = 85
        Me.lblCarteira.Text = "0.00"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(630, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(54, 16)
        Me.Label33.TabIndex = 84
        Me.Label33.Text = "Aberto:"
        '
        'PicSTCLi
        '
        Me.PicSTCLi.Image = My.Resources.interroga
        Me.PicSTCLi.Location = New System.Drawing.Point(7, 9)
        Me.PicSTCLi.Name = "PicSTCLi"
        Me.PicSTCLi.Size = New System.Drawing.Size(51, 51)
        Me.PicSTCLi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSTCLi.TabIndex = 83
        Me.PicSTCLi.TabStop = False
        Me.PicSTCLi.Visible = False
        '
        'txtPontoDeRefer
        '
        Me.txtPontoDeRefer.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.txtPontoDeRefer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPontoDeRefer.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPontoDeRefer.Location = New System.Drawing.Point(89, 178)
        Me.txtPontoDeRefer.MaxLength = 60
        Me.txtPontoDeRefer.Name = "txtPontoDeRefer"
        Me.txtPontoDeRefer.Size = New System.Drawing.Size(270, 23)
        Me.txtPontoDeRefer.TabIndex = 81
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(6, 181)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 17)
        Me.Label22.TabIndex = 82
        Me.Label22.Text = "P. Referencia."
        '
        'cmbCPF
        '
        Me.cmbCPF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCPF.Enabled = False
        Me.cmbCPF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbCPF.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCPF.FormattingEnabled = True
        Me.cmbCPF.Items.AddRange(New Object() {"CPF", "CNPJ"})
        Me.cmbCPF.Location = New System.Drawing.Point(596, 37)
        Me.cmbCPF.Name = "cmbCPF"
        Me.cmbCPF.Size = New System.Drawing.Size(62, 23)
        Me.cmbCPF.TabIndex = 80
        '
        'btnCEP
        '
        Me.btnCEP.BackgroundImage = My.Resources.map_icon
        Me.btnCEP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCEP.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCEP.ForeColor = System.Drawing.Color.LightSalmon
        Me.btnCEP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCEP.Location = New System.Drawing.Point(343, 99)
        Me.btnCEP.Name = "btnCEP"
        Me.btnCEP.Size = New System.Drawing.Size(33, 30)
        Me.btnCEP.TabIndex = 79
        Me.btnCEP.Tag = "Utiliza Saldo do Cliente para Pgto"
        Me.btnCEP.UseVisualStyleBackColor = True
        '
        'btnCred
        '
        Me.btnCred.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCred.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCred.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCred.ForeColor = System.Drawing.Color.LightSalmon
        Me.btnCred.Image = My.Resources.money_dollar
        Me.btnCred.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCred.Location = New System.Drawing.Point(737, 63)
        Me.btnCred.Name = "btnCred"
        Me.btnCred.Size = New System.Drawing.Size(24, 30)
        Me.btnCred.TabIndex = 78
        Me.btnCred.Tag = "Utiliza Saldo do Cliente para Pgto"
        Me.btnCred.UseVisualStyleBackColor = False
        '
        'lblCredito
        '
        Me.lblCredito.AutoSize = True
        Me.lblCredito.BackColor = System.Drawing.Color.Transparent
        Me.lblCredito.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredito.ForeColor = System.Drawing.Color.Blue
        Me.lblCredito.Location = New System.Drawing.Point(664, 69)
        Me.lblCredito.Name = "lblCredito"
        Me.lblCredito.Size = New System.Drawing.Size(35, 14)
        Me.lblCredito.TabIndex = 77
        Me.lblCredito.Text = "0.00"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(608, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 16)
        Me.Label19.TabIndex = 76
        Me.Label19.Text = "Crédito:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial Narrow", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(366, 180)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 16)
        Me.Label21.TabIndex = 72
        Me.Label21.Text = "Dt Entrega:"
        '
        'dtpDatEntrega
        '
        Me.dtpDatEntrega.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDatEntrega.Location = New System.Drawing.Point(428, 179)
        Me.dtpDatEntrega.Name = "dtpDatEntrega"
        Me.dtpDatEntrega.Size = New System.Drawing.Size(233, 23)
        Me.dtpDatEntrega.TabIndex = 71
        '
        'txtObs
        '
        Me.txtObs.BackColor = System.Drawing.Color.White
        Me.txtObs.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObs.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObs.Location = New System.Drawing.Point(430, 99)
        Me.txtObs.MaxLength = 60
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(334, 23)
        Me.txtObs.TabIndex = 12
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(390, 101)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(34, 17)
        Me.Label38.TabIndex = 67
        Me.Label38.Text = "Obs:"
        '
        'cmbTipoPed
        '
        Me.cmbTipoPed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPed.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbTipoPed.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoPed.FormattingEnabled = True
        Me.cmbTipoPed.Items.AddRange(New Object() {"Tarde", "Manhã"})
        Me.cmbTipoPed.Location = New System.Drawing.Point(690, 147)
        Me.cmbTipoPed.Name = "cmbTipoPed"
        Me.cmbTipoPed.Size = New System.Drawing.Size(74, 23)
        Me.cmbTipoPed.TabIndex = 65
        '
        'cmbCond_ped
        '
        Me.cmbCond_ped.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCond_ped.Enabled = False
        Me.cmbCond_ped.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbCond_ped.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCond_ped.FormattingEnabled = True
        Me.cmbCond_ped.Items.AddRange(New Object() {"Retira", "Entrega"})
        Me.cmbCond_ped.Location = New System.Drawing.Point(383, 6)
        Me.cmbCond_ped.Name = "cmbCond_ped"
        Me.cmbCond_ped.Size = New System.Drawing.Size(94, 23)
        Me.cmbCond_ped.TabIndex = 63
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(6, 130)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(140, 14)
        Me.Label32.TabIndex = 62
        Me.Label32.Text = "Endereço de Entrega"
        '
        'mskCEPEntre
        '
        Me.mskCEPEntre.BackColor = System.Drawing.Color.Honeydew
        Me.mskCEPEntre.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCEPEntre.Location = New System.Drawing.Point(609, 147)
        Me.mskCEPEntre.Mask = "00000-999"
        Me.mskCEPEntre.Name = "mskCEPEntre"
        Me.mskCEPEntre.Size = New System.Drawing.Size(75, 23)
        Me.mskCEPEntre.TabIndex = 11
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(606, 129)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 14)
        Me.Label31.TabIndex = 61
        Me.Label31.Text = "CEP:"
        '
        'txtBaiEntre
        '
        Me.txtBaiEntre.BackColor = System.Drawing.Color.Honeydew
        Me.txtBaiEntre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBaiEntre.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaiEntre.Location = New System.Drawing.Point(400, 147)
        Me.txtBaiEntre.MaxLength = 25
        Me.txtBaiEntre.Name = "txtBaiEntre"
        Me.txtBaiEntre.Size = New System.Drawing.Size(185, 23)
        Me.txtBaiEntre.TabIndex = 10
        '
        'txtEndEntre
        '
        Me.txtEndEntre.BackColor = System.Drawing.Color.Honeydew
        Me.txtEndEntre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEndEntre.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndEntre.Location = New System.Drawing.Point(9, 147)
        Me.txtEndEntre.MaxLength = 60
        Me.txtEndEntre.Name = "txtEndEntre"
        Me.txtEndEntre.Size = New System.Drawing.Size(379, 23)
        Me.txtEndEntre.TabIndex = 9
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(397, 129)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(49, 14)
        Me.Label29.TabIndex = 59
        Me.Label29.Text = "Bairro:"
        '
        'mskCPF
        '
        Me.mskCPF.BackColor = System.Drawing.Color.White
        Me.mskCPF.Enabled = False
        Me.mskCPF.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCPF.Location = New System.Drawing.Point(664, 37)
        Me.mskCPF.Name = "mskCPF"
        Me.mskCPF.Size = New System.Drawing.Size(100, 23)
        Me.mskCPF.TabIndex = 3
        '
        'lblEstatus
        '
        Me.lblEstatus.AutoSize = True
        Me.lblEstatus.BackColor = System.Drawing.Color.Transparent
        Me.lblEstatus.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEstatus.Location = New System.Drawing.Point(490, 8)
        Me.lblEstatus.Name = "lblEstatus"
        Me.lblEstatus.Size = New System.Drawing.Size(13, 15)
        Me.lblEstatus.TabIndex = 51
        Me.lblEstatus.Text = "*"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Maroon
        Me.Label18.Location = New System.Drawing.Point(173, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(74, 23)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "Label18"
        Me.Label18.Visible = False
        '
        'mskTelefone
        '
        Me.mskTelefone.BackColor = System.Drawing.Color.White
        Me.mskTelefone.Enabled = False
        Me.mskTelefone.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskTelefone.Location = New System.Drawing.Point(481, 38)
        Me.mskTelefone.Name = "mskTelefone"
        Me.mskTelefone.Size = New System.Drawing.Size(100, 23)
        Me.mskTelefone.TabIndex = 2
        '
        'mskCEP
        '
        Me.mskCEP.BackColor = System.Drawing.Color.White
        Me.mskCEP.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCEP.Location = New System.Drawing.Point(262, 101)
        Me.mskCEP.Mask = "00000-999"
        Me.mskCEP.Name = "mskCEP"
        Me.mskCEP.Size = New System.Drawing.Size(75, 23)
        Me.mskCEP.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(233, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 17)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "CEP:"
        '
        'txtCidade
        '
        Me.txtCidade.BackColor = System.Drawing.Color.White
        Me.txtCidade.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCidade.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(61, 101)
        Me.txtCidade.MaxLength = 25
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(167, 23)
        Me.txtCidade.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(4, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 17)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Cidade:"
        '
        'txtBairro
        '
        Me.txtBairro.BackColor = System.Drawing.Color.White
        Me.txtBairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBairro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(435, 67)
        Me.txtBairro.MaxLength = 25
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(167, 21)
        Me.txtBairro.TabIndex = 5
        '
        'txtEndereco
        '
        Me.txtEndereco.BackColor = System.Drawing.Color.White
        Me.txtEndereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEndereco.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(67, 69)
        Me.txtEndereco.MaxLength = 60
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(322, 21)
        Me.txtEndereco.TabIndex = 4
        '
        'txtNome
        '
        Me.txtNome.BackColor = System.Drawing.Color.White
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Enabled = False
        Me.txtNome.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(116, 38)
        Me.txtNome.MaxLength = 40
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(322, 23)
        Me.txtNome.TabIndex = 1
        '
        'txtPedido
        '
        Me.txtPedido.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtPedido.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedido.Location = New System.Drawing.Point(101, 8)
        Me.txtPedido.MaxLength = 10
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.Size = New System.Drawing.Size(66, 23)
        Me.txtPedido.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(395, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 17)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Bair:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(444, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 17)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Tel.:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(4, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 17)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Endereço:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(59, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 17)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Cliente:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(59, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 17)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Num:"
        '
        'DtpData
        '
        Me.DtpData.Enabled = False
        Me.DtpData.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpData.Location = New System.Drawing.Point(270, 5)
        Me.DtpData.Name = "DtpData"
        Me.DtpData.Size = New System.Drawing.Size(106, 23)
        Me.DtpData.TabIndex = 35
        '
        'lblAtende
        '
        Me.lblAtende.AutoSize = True
        Me.lblAtende.BackColor = System.Drawing.Color.Transparent
        Me.lblAtende.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtende.ForeColor = System.Drawing.Color.Black
        Me.lblAtende.Location = New System.Drawing.Point(6, 461)
        Me.lblAtende.Name = "lblAtende"
        Me.lblAtende.Size = New System.Drawing.Size(69, 13)
        Me.lblAtende.TabIndex = 74
        Me.lblAtende.Text = "Atendido:"
        '
        'txtQtdItem
        '
        Me.txtQtdItem.BackColor = System.Drawing.Color.MistyRose
        Me.txtQtdItem.Location = New System.Drawing.Point(928, 349)
        Me.txtQtdItem.MaxLength = 10
        Me.txtQtdItem.Name = "txtQtdItem"
        Me.txtQtdItem.Size = New System.Drawing.Size(65, 20)
        Me.txtQtdItem.TabIndex = 91
        Me.txtQtdItem.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(892, 351)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(30, 15)
        Me.Label39.TabIndex = 92
        Me.Label39.Text = "Qtd:"
        Me.Label39.Visible = False
        '
        'dtpDatProg
        '
        Me.dtpDatProg.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDatProg.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatProg.Location = New System.Drawing.Point(786, 347)
        Me.dtpDatProg.Name = "dtpDatProg"
        Me.dtpDatProg.Size = New System.Drawing.Size(94, 23)
        Me.dtpDatProg.TabIndex = 93
        Me.dtpDatProg.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(787, 383)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 14)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Total de Ped. p/Data:"
        '
        'lblPedEntre
        '
        Me.lblPedEntre.AutoSize = True
        Me.lblPedEntre.BackColor = System.Drawing.Color.Transparent
        Me.lblPedEntre.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPedEntre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPedEntre.Location = New System.Drawing.Point(942, 378)
        Me.lblPedEntre.Name = "lblPedEntre"
        Me.lblPedEntre.Size = New System.Drawing.Size(17, 19)
        Me.lblPedEntre.TabIndex = 95
        Me.lblPedEntre.Text = "0"
        '
        'lblStatPed
        '
        Me.lblStatPed.AutoSize = True
        Me.lblStatPed.BackColor = System.Drawing.Color.Transparent
        Me.lblStatPed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatPed.ForeColor = System.Drawing.Color.Red
        Me.lblStatPed.Location = New System.Drawing.Point(306, 519)
        Me.lblStatPed.Name = "lblStatPed"
        Me.lblStatPed.Size = New System.Drawing.Size(55, 13)
        Me.lblStatPed.TabIndex = 96
        Me.lblStatPed.Text = "............"
        '
        'txtNumAlt
        '
        Me.txtNumAlt.BackColor = System.Drawing.Color.LightYellow
        Me.txtNumAlt.Location = New System.Drawing.Point(790, 410)
        Me.txtNumAlt.MaxLength = 10
        Me.txtNumAlt.Name = "txtNumAlt"
        Me.txtNumAlt.Size = New System.Drawing.Size(65, 20)
        Me.txtNumAlt.TabIndex = 97
        Me.txtNumAlt.Visible = False
        '
        'btnImpVale
        '
        Me.btnImpVale.BackColor = System.Drawing.Color.Transparent
        Me.btnImpVale.BackgroundImage = My.Resources.Impressora
        Me.btnImpVale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImpVale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpVale.ForeColor = System.Drawing.Color.Black
        Me.btnImpVale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImpVale.Location = New System.Drawing.Point(314, 466)
        Me.btnImpVale.Name = "btnImpVale"
        Me.btnImpVale.Size = New System.Drawing.Size(45, 35)
        Me.btnImpVale.TabIndex = 80
        Me.btnImpVale.Tag = "Mapa"
        Me.btnImpVale.UseVisualStyleBackColor = False
        Me.btnImpVale.Visible = False
        '
        'btnAguardaItem
        '
        Me.btnAguardaItem.BackColor = System.Drawing.Color.Transparent
        Me.btnAguardaItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAguardaItem.ForeColor = System.Drawing.Color.Black
        Me.btnAguardaItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAguardaItem.Location = New System.Drawing.Point(896, 134)
        Me.btnAguardaItem.Name = "btnAguardaItem"
        Me.btnAguardaItem.Size = New System.Drawing.Size(105, 40)
        Me.btnAguardaItem.TabIndex = 51
        Me.btnAguardaItem.Tag = "Coloca o item em Status de Espera"
        Me.btnAguardaItem.Text = "Aguardar"
        Me.btnAguardaItem.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.sol_orca
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(365, 466)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(45, 35)
        Me.Button1.TabIndex = 98
        Me.Button1.Tag = "Mapa"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnEnviaPed
        '
        Me.btnEnviaPed.BackgroundImage = My.Resources.Network_2_icon
        Me.btnEnviaPed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEnviaPed.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnviaPed.ForeColor = System.Drawing.Color.Blue
        Me.btnEnviaPed.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnviaPed.Location = New System.Drawing.Point(416, 466)
        Me.btnEnviaPed.Name = "btnEnviaPed"
        Me.btnEnviaPed.Size = New System.Drawing.Size(45, 35)
        Me.btnEnviaPed.TabIndex = 99
        Me.btnEnviaPed.Tag = "Mapa"
        Me.btnEnviaPed.UseVisualStyleBackColor = True
        '
        'btnRota
        '
        Me.btnRota.BackColor = System.Drawing.Color.Transparent
        Me.btnRota.BackgroundImage = My.Resources.map_icon
        Me.btnRota.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRota.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRota.ForeColor = System.Drawing.Color.Black
        Me.btnRota.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRota.Location = New System.Drawing.Point(263, 466)
        Me.btnRota.Name = "btnRota"
        Me.btnRota.Size = New System.Drawing.Size(45, 35)
        Me.btnRota.TabIndex = 100
        Me.btnRota.Tag = "Mapa"
        Me.btnRota.UseVisualStyleBackColor = False
        '
        'btnCanRetira
        '
        Me.btnCanRetira.Enabled = False
        Me.btnCanRetira.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCanRetira.ForeColor = System.Drawing.Color.Black
        Me.btnCanRetira.Image = My.Resources.cross
        Me.btnCanRetira.Location = New System.Drawing.Point(896, 298)
        Me.btnCanRetira.Name = "btnCanRetira"
        Me.btnCanRetira.Size = New System.Drawing.Size(105, 40)
        Me.btnCanRetira.TabIndex = 87
        Me.btnCanRetira.Tag = "Cancela Retira do Item Selecionado"
        Me.btnCanRetira.Text = "Cancela Retira"
        Me.btnCanRetira.UseVisualStyleBackColor = True
        '
        'btnRetiraTot
        '
        Me.btnRetiraTot.Enabled = False
        Me.btnRetiraTot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetiraTot.ForeColor = System.Drawing.Color.Black
        Me.btnRetiraTot.Image = My.Resources.lightning
        Me.btnRetiraTot.Location = New System.Drawing.Point(783, 298)
        Me.btnRetiraTot.Name = "btnRetiraTot"
        Me.btnRetiraTot.Size = New System.Drawing.Size(105, 40)
        Me.btnRetiraTot.TabIndex = 86
        Me.btnRetiraTot.Tag = "Retira total do Itens Disponíveis"
        Me.btnRetiraTot.Text = "Retira Total"
        Me.btnRetiraTot.UseVisualStyleBackColor = True
        '
        'btnAjuste
        '
        Me.btnAjuste.BackColor = System.Drawing.Color.Transparent
        Me.btnAjuste.Enabled = False
        Me.btnAjuste.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAjuste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAjuste.Image = My.Resources.lightning
        Me.btnAjuste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAjuste.Location = New System.Drawing.Point(896, 216)
        Me.btnAjuste.Name = "btnAjuste"
        Me.btnAjuste.Size = New System.Drawing.Size(105, 40)
        Me.btnAjuste.TabIndex = 53
        Me.btnAjuste.Tag = "Programação de Todos os Itens Disponiveis"
        Me.btnAjuste.Text = "Prog TOTAL"
        Me.btnAjuste.UseVisualStyleBackColor = True
        '
        'btnAtualiza
        '
        Me.btnAtualiza.BackColor = System.Drawing.Color.Transparent
        Me.btnAtualiza.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtualiza.ForeColor = System.Drawing.Color.Black
        Me.btnAtualiza.Image = My.Resources.arrow_refresh
        Me.btnAtualiza.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAtualiza.Location = New System.Drawing.Point(783, 175)
        Me.btnAtualiza.Name = "btnAtualiza"
        Me.btnAtualiza.Size = New System.Drawing.Size(105, 40)
        Me.btnAtualiza.TabIndex = 45
        Me.btnAtualiza.Tag = "Atualização dos Dados"
        Me.btnAtualiza.Text = "Atualizar Dados"
        Me.btnAtualiza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAtualiza.UseVisualStyleBackColor = True
        '
        'btnProgItem
        '
        Me.btnProgItem.BackColor = System.Drawing.Color.Transparent
        Me.btnProgItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProgItem.Enabled = False
        Me.btnProgItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProgItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnProgItem.Image = My.Resources.lightning
        Me.btnProgItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProgItem.Location = New System.Drawing.Point(783, 216)
        Me.btnProgItem.Name = "btnProgItem"
        Me.btnProgItem.Size = New System.Drawing.Size(105, 40)
        Me.btnProgItem.TabIndex = 46
        Me.btnProgItem.Tag = "Programação Parcial"
        Me.btnProgItem.Text = "Prg Parcial"
        Me.btnProgItem.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.ForeColor = System.Drawing.Color.Black
        Me.btnCalc.Image = My.Resources.calculator
        Me.btnCalc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalc.Location = New System.Drawing.Point(896, 175)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(105, 40)
        Me.btnCalc.TabIndex = 52
        Me.btnCalc.Tag = "Calculadora do Sistema"
        Me.btnCalc.Text = "Calculadora"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'btnRetira
        '
        Me.btnRetira.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetira.ForeColor = System.Drawing.Color.Black
        Me.btnRetira.Image = My.Resources.lightning
        Me.btnRetira.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRetira.Location = New System.Drawing.Point(896, 91)
        Me.btnRetira.Name = "btnRetira"
        Me.btnRetira.Size = New System.Drawing.Size(105, 40)
        Me.btnRetira.TabIndex = 50
        Me.btnRetira.Tag = "Retira Parcial de Itens"
        Me.btnRetira.Text = "&Retira Parcial"
        Me.btnRetira.UseVisualStyleBackColor = True
        '
        'btnDesconto
        '
        Me.btnDesconto.Enabled = False
        Me.btnDesconto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesconto.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.btnDesconto.Image = My.Resources.money_delete
        Me.btnDesconto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDesconto.Location = New System.Drawing.Point(783, 257)
        Me.btnDesconto.Name = "btnDesconto"
        Me.btnDesconto.Size = New System.Drawing.Size(105, 40)
        Me.btnDesconto.TabIndex = 47
        Me.btnDesconto.Tag = "Desconto sobre o Pedido"
        Me.btnDesconto.Text = "$ Desc Pedido"
        Me.btnDesconto.UseVisualStyleBackColor = True
        '
        'btnAlterar
        '
        Me.btnAlterar.Enabled = False
        Me.btnAlterar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlterar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAlterar.Image = My.Resources.money_delete
        Me.btnAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAlterar.Location = New System.Drawing.Point(783, 134)
        Me.btnAlterar.Name = "btnAlterar"
        Me.btnAlterar.Size = New System.Drawing.Size(105, 40)
        Me.btnAlterar.TabIndex = 44
        Me.btnAlterar.Tag = "Alt. de Desconto sobre o Item"
        Me.btnAlterar.Text = "&Alt. Desc Item"
        Me.btnAlterar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAlterar.UseVisualStyleBackColor = True
        '
        'picFotPro
        '
        Me.picFotPro.BackColor = System.Drawing.Color.Transparent
        Me.picFotPro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picFotPro.Image = My.Resources.Interr
        Me.picFotPro.Location = New System.Drawing.Point(911, 410)
        Me.picFotPro.Name = "picFotPro"
        Me.picFotPro.Size = New System.Drawing.Size(90, 136)
        Me.picFotPro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFotPro.TabIndex = 70
        Me.picFotPro.TabStop = False
        '
        'btnPgto
        '
        Me.btnPgto.Enabled = False
        Me.btnPgto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPgto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPgto.Image = My.Resources.cross
        Me.btnPgto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPgto.Location = New System.Drawing.Point(896, 48)
        Me.btnPgto.Name = "btnPgto"
        Me.btnPgto.Size = New System.Drawing.Size(105, 40)
        Me.btnPgto.TabIndex = 49
        Me.btnPgto.Tag = "Cancela Pagamentos Efetuados"
        Me.btnPgto.Text = "Cancelar &Pgto"
        Me.btnPgto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPgto.UseVisualStyleBackColor = True
        '
        'btnImpPEnt
        '
        Me.btnImpPEnt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImpPEnt.Enabled = False
        Me.btnImpPEnt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpPEnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImpPEnt.Image = My.Resources.printer
        Me.btnImpPEnt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImpPEnt.Location = New System.Drawing.Point(783, 91)
        Me.btnImpPEnt.Name = "btnImpPEnt"
        Me.btnImpPEnt.Size = New System.Drawing.Size(105, 40)
        Me.btnImpPEnt.TabIndex = 43
        Me.btnImpPEnt.Tag = "Impressão do Pedido"
        Me.btnImpPEnt.Text = "&Imprimir Pedido"
        Me.btnImpPEnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImpPEnt.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFechar.Enabled = False
        Me.btnFechar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnFechar.Image = My.Resources.tick
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFechar.Location = New System.Drawing.Point(784, 5)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(105, 40)
        Me.btnFechar.TabIndex = 41
        Me.btnFechar.Tag = "Inicia o Fechamento do Pedido"
        Me.btnFechar.Text = "&Fechar Pedido"
        Me.btnFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Enabled = False
        Me.btnCancelar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancelar.Image = My.Resources.cross
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(896, 6)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 40)
        Me.btnCancelar.TabIndex = 48
        Me.btnCancelar.Tag = "Cancela o Pedido"
        Me.btnCancelar.Text = "&Cancelar Pedido"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnExcluir
        '
        Me.btnExcluir.Enabled = False
        Me.btnExcluir.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExcluir.Image = My.Resources.cross
        Me.btnExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcluir.Location = New System.Drawing.Point(783, 48)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(105, 40)
        Me.btnExcluir.TabIndex = 42
        Me.btnExcluir.Tag = "Exclui Item Selecionado"
        Me.btnExcluir.Text = "&Excluir Item"
        Me.btnExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExcluir.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.ForeColor = System.Drawing.Color.Blue
        Me.btnSair.Image = My.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(896, 257)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(105, 40)
        Me.btnSair.TabIndex = 54
        Me.btnSair.Tag = "Sai do Pedido"
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnObs
        '
        Me.btnObs.BackgroundImage = My.Resources.page_edit
        Me.btnObs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnObs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnObs.ForeColor = System.Drawing.Color.Blue
        Me.btnObs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnObs.Location = New System.Drawing.Point(467, 466)
        Me.btnObs.Name = "btnObs"
        Me.btnObs.Size = New System.Drawing.Size(45, 35)
        Me.btnObs.TabIndex = 101
        Me.btnObs.Tag = "Mapa"
        Me.btnObs.UseVisualStyleBackColor = True
        '
        'lblFrete
        '
        Me.lblFrete.AutoSize = True
        Me.lblFrete.BackColor = System.Drawing.Color.Transparent
        Me.lblFrete.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrete.ForeColor = System.Drawing.Color.Blue
        Me.lblFrete.Location = New System.Drawing.Point(464, 515)
        Me.lblFrete.Name = "lblFrete"
        Me.lblFrete.Size = New System.Drawing.Size(40, 16)
        Me.lblFrete.TabIndex = 102
        Me.lblFrete.Text = "0.00"
        '
        'Pedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1015, 727)
        Me.Controls.Add(Me.lblFrete)
        Me.Controls.Add(Me.btnObs)
        Me.Controls.Add(Me.btnRota)
        Me.Controls.Add(Me.btnEnviaPed)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnImpVale)
        Me.Controls.Add(Me.txtNumAlt)
        Me.Controls.Add(Me.lblAtende)
        Me.Controls.Add(Me.lblStatPed)
        Me.Controls.Add(Me.lblPedEntre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCanRetira)
        Me.Controls.Add(Me.dtpDatProg)
        Me.Controls.Add(Me.btnRetiraTot)
        Me.Controls.Add(Me.btnAguardaItem)
        Me.Controls.Add(Me.btnAjuste)
        Me.Controls.Add(Me.txtQtdItem)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.btnAtualiza)
        Me.Controls.Add(Me.btnProgItem)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnRetira)
        Me.Controls.Add(Me.btnDesconto)
        Me.Controls.Add(Me.btnAlterar)
        Me.Controls.Add(Me.lblValUni)
        Me.Controls.Add(Me.lblDescricao)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.picFotPro)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.txtObservacao)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtFator2)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtFator1)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtQtd)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtProduto)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnPgto)
        Me.Controls.Add(Me.btnImpPEnt)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.lblTotalNota)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Pedido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedido"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvPgto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvEntrega, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvPagamentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicSTCLi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFotPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblDescricao As System.Windows.Forms.Label
    Friend WithEvents lblValUni As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents mskCEPEntre As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtBaiEntre As System.Windows.Forms.TextBox
    Friend WithEvents txtEndEntre As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnAlterar As System.Windows.Forms.Button
    Friend WithEvents cmbCond_ped As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTipoPed As System.Windows.Forms.ComboBox
    Friend WithEvents btnDesconto As System.Windows.Forms.Button
    Friend WithEvents btnRetira As System.Windows.Forms.Button
    Friend WithEvents txtObs As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btnAtualiza As System.Windows.Forms.Button
    Friend WithEvents btnAjuste As System.Windows.Forms.Button
    Friend WithEvents btnRetiraTot As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvItens As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvEntrega As System.Windows.Forms.DataGridView
    Friend WithEvents btnCanRetira As Button
    Friend WithEvents btnCalc As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents dtpDatEntrega As DateTimePicker
    Friend WithEvents btnAguardaItem As Button
    Friend WithEvents btnProgItem As Button
    Friend WithEvents txtQtdItem As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents dtpDatProg As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents lblPedEntre As Label
    Friend WithEvents lblAtende As Label
    Friend WithEvents lblCredito As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents btnCred As Button
    Friend WithEvents lblStatPed As Label
    Friend WithEvents txtNumAlt As TextBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents dgvPagamentos As DataGridView
    Friend WithEvents btnCEP As Button
    Friend WithEvents btnImpVale As Button
    Friend WithEvents lblDtRegPed As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents cmbCPF As ComboBox
    Friend WithEvents btnEnviaPed As Button
    Friend WithEvents btnRota As Button
    Friend WithEvents txtPontoDeRefer As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents PicSTCLi As PictureBox
    Friend WithEvents btnObs As Button
    Friend WithEvents lblCarteira As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents PicFoto As PictureBox
    Friend WithEvents txtFrete As TextBox
    Friend WithEvents Label30 As Label
End Class
