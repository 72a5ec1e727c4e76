<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FechaCupom
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtCupom = New System.Windows.Forms.TextBox()
        Me.cmbCPF_CNPJ = New System.Windows.Forms.ComboBox()
        Me.lblTotalNota = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblDesconto = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblImpresso = New System.Windows.Forms.Label()
        Me.mskCPF = New System.Windows.Forms.MaskedTextBox()
        Me.txtPedido = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvItens = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblDtRegPed = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPago = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtValPago = New System.Windows.Forms.TextBox()
        Me.cmbForma = New System.Windows.Forms.ComboBox()
        Me.dgvPgto = New System.Windows.Forms.DataGridView()
        Me.btnCanCupom = New System.Windows.Forms.Button()
        Me.btnTCup = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnConsultaSat = New System.Windows.Forms.Button()
        Me.btnBuscaSAT = New System.Windows.Forms.Button()
        Me.btnEmitir = New System.Windows.Forms.Button()
        Me.btnPgto = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnLPedido = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvPgto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.txtCupom)
        Me.GroupBox1.Controls.Add(Me.cmbCPF_CNPJ)
        Me.GroupBox1.Controls.Add(Me.lblTotalNota)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblDesconto)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblTotal)
        Me.GroupBox1.Controls.Add(Me.txtNome)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblImpresso)
        Me.GroupBox1.Controls.Add(Me.mskCPF)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(583, 153)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados do Pedido"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(7, 121)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(58, 13)
        Me.Label53.TabIndex = 46
        Me.Label53.Text = "Num CFe:"
        '
        'txtCupom
        '
        Me.txtCupom.BackColor = System.Drawing.Color.MintCream
        Me.txtCupom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCupom.Enabled = False
        Me.txtCupom.Location = New System.Drawing.Point(90, 118)
        Me.txtCupom.MaxLength = 40
        Me.txtCupom.Name = "txtCupom"
        Me.txtCupom.Size = New System.Drawing.Size(454, 20)
        Me.txtCupom.TabIndex = 45
        '
        'cmbCPF_CNPJ
        '
        Me.cmbCPF_CNPJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCPF_CNPJ.Enabled = False
        Me.cmbCPF_CNPJ.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCPF_CNPJ.FormattingEnabled = True
        Me.cmbCPF_CNPJ.Items.AddRange(New Object() {"CPF", "CNPJ"})
        Me.cmbCPF_CNPJ.Location = New System.Drawing.Point(7, 34)
        Me.cmbCPF_CNPJ.Name = "cmbCPF_CNPJ"
        Me.cmbCPF_CNPJ.Size = New System.Drawing.Size(77, 22)
        Me.cmbCPF_CNPJ.TabIndex = 25
        '
        'lblTotalNota
        '
        Me.lblTotalNota.AutoSize = True
        Me.lblTotalNota.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalNota.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalNota.ForeColor = System.Drawing.Color.DarkRed
        Me.lblTotalNota.Location = New System.Drawing.Point(476, 60)
        Me.lblTotalNota.Name = "lblTotalNota"
        Me.lblTotalNota.Size = New System.Drawing.Size(36, 16)
        Me.lblTotalNota.TabIndex = 24
        Me.lblTotalNota.Text = "0,00"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(356, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "(Total + Desconto)"
        '
        'lblDesconto
        '
        Me.lblDesconto.AutoSize = True
        Me.lblDesconto.BackColor = System.Drawing.Color.Transparent
        Me.lblDesconto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesconto.ForeColor = System.Drawing.Color.Teal
        Me.lblDesconto.Location = New System.Drawing.Point(476, 37)
        Me.lblDesconto.Name = "lblDesconto"
        Me.lblDesconto.Size = New System.Drawing.Size(36, 16)
        Me.lblDesconto.TabIndex = 22
        Me.lblDesconto.Text = "0,00"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(356, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Desconto.."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(356, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Total.."
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Black
        Me.lblTotal.Location = New System.Drawing.Point(476, 14)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(43, 18)
        Me.lblTotal.TabIndex = 19
        Me.lblTotal.Text = "0,00"
        '
        'txtNome
        '
        Me.txtNome.Enabled = False
        Me.txtNome.Location = New System.Drawing.Point(90, 85)
        Me.txtNome.MaxLength = 10
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(487, 20)
        Me.txtNome.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 14)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Cliente.."
        '
        'lblImpresso
        '
        Me.lblImpresso.AutoSize = True
        Me.lblImpresso.BackColor = System.Drawing.Color.Transparent
        Me.lblImpresso.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpresso.ForeColor = System.Drawing.Color.Blue
        Me.lblImpresso.Location = New System.Drawing.Point(191, 35)
        Me.lblImpresso.Name = "lblImpresso"
        Me.lblImpresso.Size = New System.Drawing.Size(85, 16)
        Me.lblImpresso.TabIndex = 16
        Me.lblImpresso.Text = "-----------"
        '
        'mskCPF
        '
        Me.mskCPF.Enabled = False
        Me.mskCPF.Location = New System.Drawing.Point(90, 34)
        Me.mskCPF.Mask = "999,999,999-99"
        Me.mskCPF.Name = "mskCPF"
        Me.mskCPF.Size = New System.Drawing.Size(96, 20)
        Me.mskCPF.TabIndex = 15
        '
        'txtPedido
        '
        Me.txtPedido.BackColor = System.Drawing.SystemColors.Info
        Me.txtPedido.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedido.Location = New System.Drawing.Point(111, 12)
        Me.txtPedido.MaxLength = 10
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.Size = New System.Drawing.Size(117, 26)
        Me.txtPedido.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Num. do Pedido:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvItens)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 200)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(583, 269)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Itens do Pedido"
        '
        'dgvItens
        '
        Me.dgvItens.AllowUserToAddRows = False
        Me.dgvItens.AllowUserToDeleteRows = False
        Me.dgvItens.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvItens.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvItens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItens.Location = New System.Drawing.Point(3, 16)
        Me.dgvItens.Name = "dgvItens"
        Me.dgvItens.ReadOnly = True
        Me.dgvItens.RowHeadersVisible = False
        Me.dgvItens.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItens.Size = New System.Drawing.Size(577, 250)
        Me.dgvItens.TabIndex = 22
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.lblDtRegPed)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.lblPago)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtValPago)
        Me.GroupBox3.Controls.Add(Me.cmbForma)
        Me.GroupBox3.Controls.Add(Me.dgvPgto)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 475)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(583, 161)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Forma de Pgto:"
        '
        'lblDtRegPed
        '
        Me.lblDtRegPed.AutoSize = True
        Me.lblDtRegPed.BackColor = System.Drawing.Color.Transparent
        Me.lblDtRegPed.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDtRegPed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDtRegPed.Location = New System.Drawing.Point(289, 138)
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
        Me.Label20.Location = New System.Drawing.Point(227, 138)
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
        Me.Label9.Location = New System.Drawing.Point(6, 56)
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
        Me.Label4.Location = New System.Drawing.Point(94, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 18)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 18)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Troco:"
        '
        'lblPago
        '
        Me.lblPago.AutoSize = True
        Me.lblPago.BackColor = System.Drawing.Color.Transparent
        Me.lblPago.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPago.ForeColor = System.Drawing.Color.Blue
        Me.lblPago.Location = New System.Drawing.Point(93, 91)
        Me.lblPago.Name = "lblPago"
        Me.lblPago.Size = New System.Drawing.Size(19, 18)
        Me.lblPago.TabIndex = 40
        Me.lblPago.Text = "$"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(4, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 18)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Valor Pago:"
        '
        'txtValPago
        '
        Me.txtValPago.Enabled = False
        Me.txtValPago.Location = New System.Drawing.Point(84, 55)
        Me.txtValPago.Name = "txtValPago"
        Me.txtValPago.Size = New System.Drawing.Size(132, 21)
        Me.txtValPago.TabIndex = 2
        Me.txtValPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbForma
        '
        Me.cmbForma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbForma.Enabled = False
        Me.cmbForma.FormattingEnabled = True
        Me.cmbForma.Location = New System.Drawing.Point(7, 21)
        Me.cmbForma.Name = "cmbForma"
        Me.cmbForma.Size = New System.Drawing.Size(209, 21)
        Me.cmbForma.TabIndex = 1
        '
        'dgvPgto
        '
        Me.dgvPgto.AllowUserToAddRows = False
        Me.dgvPgto.AllowUserToDeleteRows = False
        Me.dgvPgto.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvPgto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPgto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPgto.ColumnHeadersVisible = False
        Me.dgvPgto.Enabled = False
        Me.dgvPgto.Location = New System.Drawing.Point(232, 16)
        Me.dgvPgto.Name = "dgvPgto"
        Me.dgvPgto.ReadOnly = True
        Me.dgvPgto.RowHeadersVisible = False
        Me.dgvPgto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPgto.Size = New System.Drawing.Size(332, 119)
        Me.dgvPgto.TabIndex = 0
        '
        'btnCanCupom
        '
        Me.btnCanCupom.Enabled = False
        Me.btnCanCupom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCanCupom.ForeColor = System.Drawing.Color.Red
        Me.btnCanCupom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCanCupom.Location = New System.Drawing.Point(615, 362)
        Me.btnCanCupom.Name = "btnCanCupom"
        Me.btnCanCupom.Size = New System.Drawing.Size(105, 50)
        Me.btnCanCupom.TabIndex = 58
        Me.btnCanCupom.Text = "&Cancelar Último Cupom"
        Me.btnCanCupom.UseVisualStyleBackColor = True
        '
        'btnTCup
        '
        Me.btnTCup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnTCup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTCup.ForeColor = System.Drawing.Color.Black
        Me.btnTCup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTCup.Location = New System.Drawing.Point(615, 419)
        Me.btnTCup.Name = "btnTCup"
        Me.btnTCup.Size = New System.Drawing.Size(105, 50)
        Me.btnTCup.TabIndex = 62
        Me.btnTCup.Text = "&Transf. Cupons"
        Me.btnTCup.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTCup.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSair.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.ForeColor = System.Drawing.Color.Black
        Me.btnSair.Image = My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSair.Location = New System.Drawing.Point(615, 586)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(105, 50)
        Me.btnSair.TabIndex = 60
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnConsultaSat
        '
        Me.btnConsultaSat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultaSat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultaSat.ForeColor = System.Drawing.Color.Maroon
        Me.btnConsultaSat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConsultaSat.Location = New System.Drawing.Point(615, 306)
        Me.btnConsultaSat.Name = "btnConsultaSat"
        Me.btnConsultaSat.Size = New System.Drawing.Size(105, 50)
        Me.btnConsultaSat.TabIndex = 57
        Me.btnConsultaSat.Text = "Consultar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SAT"
        Me.btnConsultaSat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultaSat.UseVisualStyleBackColor = True
        '
        'btnBuscaSAT
        '
        Me.btnBuscaSAT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscaSAT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscaSAT.ForeColor = System.Drawing.Color.Maroon
        Me.btnBuscaSAT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscaSAT.Location = New System.Drawing.Point(615, 250)
        Me.btnBuscaSAT.Name = "btnBuscaSAT"
        Me.btnBuscaSAT.Size = New System.Drawing.Size(105, 50)
        Me.btnBuscaSAT.TabIndex = 56
        Me.btnBuscaSAT.Text = "Reimprimir"
        Me.btnBuscaSAT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscaSAT.UseVisualStyleBackColor = True
        '
        'btnEmitir
        '
        Me.btnEmitir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmitir.Enabled = False
        Me.btnEmitir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmitir.ForeColor = System.Drawing.Color.Black
        Me.btnEmitir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmitir.Location = New System.Drawing.Point(614, 194)
        Me.btnEmitir.Name = "btnEmitir"
        Me.btnEmitir.Size = New System.Drawing.Size(105, 50)
        Me.btnEmitir.TabIndex = 53
        Me.btnEmitir.Text = "&Imprimir Cupom"
        Me.btnEmitir.UseVisualStyleBackColor = True
        '
        'btnPgto
        '
        Me.btnPgto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPgto.Enabled = False
        Me.btnPgto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPgto.ForeColor = System.Drawing.Color.Blue
        Me.btnPgto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPgto.Location = New System.Drawing.Point(614, 138)
        Me.btnPgto.Name = "btnPgto"
        Me.btnPgto.Size = New System.Drawing.Size(105, 50)
        Me.btnPgto.TabIndex = 52
        Me.btnPgto.Tag = "Cancela Pagamentos Efetuados"
        Me.btnPgto.Text = "Cancelar &Pgto"
        Me.btnPgto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPgto.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFechar.Enabled = False
        Me.btnFechar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.ForeColor = System.Drawing.Color.Blue
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFechar.Location = New System.Drawing.Point(614, 82)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(105, 50)
        Me.btnFechar.TabIndex = 50
        Me.btnFechar.Tag = "Inicia o Fechamento do Pedido"
        Me.btnFechar.Text = "&Fechar Pedido"
        Me.btnFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources._06_regua_icon_256x256
        Me.PictureBox1.Location = New System.Drawing.Point(614, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(105, 67)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 64
        Me.PictureBox1.TabStop = False
        '
        'dtpData
        '
        Me.dtpData.Enabled = False
        Me.dtpData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(431, 14)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(115, 23)
        Me.dtpData.TabIndex = 65
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkViolet
        Me.Label11.Location = New System.Drawing.Point(273, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 18)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "------"
        '
        'btnLPedido
        '
        Me.btnLPedido.BackgroundImage = My.Resources.Resources.magnifier
        Me.btnLPedido.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLPedido.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLPedido.ForeColor = System.Drawing.Color.Black
        Me.btnLPedido.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLPedido.Location = New System.Drawing.Point(234, 14)
        Me.btnLPedido.Name = "btnLPedido"
        Me.btnLPedido.Size = New System.Drawing.Size(33, 26)
        Me.btnLPedido.TabIndex = 67
        Me.btnLPedido.UseVisualStyleBackColor = True
        '
        'FechaCupom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(736, 654)
        Me.Controls.Add(Me.btnLPedido)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnTCup)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnCanCupom)
        Me.Controls.Add(Me.btnConsultaSat)
        Me.Controls.Add(Me.btnBuscaSAT)
        Me.Controls.Add(Me.btnEmitir)
        Me.Controls.Add(Me.btnPgto)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtPedido)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FechaCupom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FechaCupom"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvPgto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
