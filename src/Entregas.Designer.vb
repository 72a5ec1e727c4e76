<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Entregas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Entregas))
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.Dgv = New System.Windows.Forms.DataGridView
        Me.dgvEntrega = New System.Windows.Forms.DataGridView
        Me.dtpData = New System.Windows.Forms.DateTimePicker
        Me.cmbMotorista = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtOrdem2 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblObs = New System.Windows.Forms.Label
        Me.txtOrdem = New System.Windows.Forms.TextBox
        Me.lblSeq = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.cmbPgmMotorista = New System.Windows.Forms.ComboBox
        Me.lblProduto = New System.Windows.Forms.Label
        Me.labelOrdem = New System.Windows.Forms.Label
        Me.PicFoto = New System.Windows.Forms.PictureBox
        Me.btnConfirma = New System.Windows.Forms.Button
        Me.cmbTipo = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtQtd = New System.Windows.Forms.TextBox
        Me.txtPedido = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblCodigo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnVale = New System.Windows.Forms.Button
        Me.cmbMudMot = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnTroca = New System.Windows.Forms.Button
        Me.btnPedido = New System.Windows.Forms.Button
        Me.DgvItemPed = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblObservacao = New System.Windows.Forms.Label
        Me.lblPedido = New System.Windows.Forms.Label
        Me.lblTelefone = New System.Windows.Forms.Label
        Me.lblCEP = New System.Windows.Forms.Label
        Me.lblBairro = New System.Windows.Forms.Label
        Me.lblEndereco = New System.Windows.Forms.Label
        Me.lblNome = New System.Windows.Forms.Label
        Me.btnSair = New System.Windows.Forms.Button
        Me.btnImpOrdem = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        CType(Me.Dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEntrega, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DgvItemPed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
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
        'Dgv
        '
        Me.Dgv.AllowUserToAddRows = False
        Me.Dgv.AllowUserToDeleteRows = False
        Me.Dgv.BackgroundColor = System.Drawing.Color.Silver
        Me.Dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv.ColumnHeadersVisible = False
        Me.Dgv.Location = New System.Drawing.Point(12, 52)
        Me.Dgv.Name = "Dgv"
        Me.Dgv.ReadOnly = True
        Me.Dgv.RowHeadersVisible = False
        Me.Dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv.Size = New System.Drawing.Size(547, 133)
        Me.Dgv.TabIndex = 1
        '
        'dgvEntrega
        '
        Me.dgvEntrega.AllowUserToAddRows = False
        Me.dgvEntrega.AllowUserToDeleteRows = False
        Me.dgvEntrega.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvEntrega.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvEntrega.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEntrega.ColumnHeadersVisible = False
        Me.dgvEntrega.Location = New System.Drawing.Point(12, 383)
        Me.dgvEntrega.Name = "dgvEntrega"
        Me.dgvEntrega.ReadOnly = True
        Me.dgvEntrega.RowHeadersVisible = False
        Me.dgvEntrega.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntrega.Size = New System.Drawing.Size(547, 235)
        Me.dgvEntrega.TabIndex = 7
        '
        'dtpData
        '
        Me.dtpData.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Location = New System.Drawing.Point(181, 22)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(253, 24)
        Me.dtpData.TabIndex = 9
        '
        'cmbMotorista
        '
        Me.cmbMotorista.BackColor = System.Drawing.SystemColors.Info
        Me.cmbMotorista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotorista.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotorista.FormattingEnabled = True
        Me.cmbMotorista.Location = New System.Drawing.Point(75, 639)
        Me.cmbMotorista.Name = "cmbMotorista"
        Me.cmbMotorista.Size = New System.Drawing.Size(133, 25)
        Me.cmbMotorista.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(218, 642)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 16)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Num. da Ordem"
        '
        'txtOrdem2
        '
        Me.txtOrdem2.Location = New System.Drawing.Point(325, 641)
        Me.txtOrdem2.MaxLength = 6
        Me.txtOrdem2.Name = "txtOrdem2"
        Me.txtOrdem2.Size = New System.Drawing.Size(61, 20)
        Me.txtOrdem2.TabIndex = 20
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBox1.Controls.Add(Me.lblObs)
        Me.GroupBox1.Controls.Add(Me.txtOrdem)
        Me.GroupBox1.Controls.Add(Me.lblSeq)
        Me.GroupBox1.Controls.Add(Me.btnCancelar)
        Me.GroupBox1.Controls.Add(Me.cmbPgmMotorista)
        Me.GroupBox1.Controls.Add(Me.lblProduto)
        Me.GroupBox1.Controls.Add(Me.labelOrdem)
        Me.GroupBox1.Controls.Add(Me.PicFoto)
        Me.GroupBox1.Controls.Add(Me.btnConfirma)
        Me.GroupBox1.Controls.Add(Me.cmbTipo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtQtd)
        Me.GroupBox1.Controls.Add(Me.txtPedido)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 192)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(547, 168)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Programar Entrega"
        '
        'lblObs
        '
        Me.lblObs.AutoSize = True
        Me.lblObs.BackColor = System.Drawing.Color.Transparent
        Me.lblObs.ForeColor = System.Drawing.Color.Maroon
        Me.lblObs.Location = New System.Drawing.Point(8, 110)
        Me.lblObs.Name = "lblObs"
        Me.lblObs.Size = New System.Drawing.Size(68, 15)
        Me.lblObs.TabIndex = 19
        Me.lblObs.Text = "Observação"
        '
        'txtOrdem
        '
        Me.txtOrdem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrdem.Location = New System.Drawing.Point(135, 135)
        Me.txtOrdem.MaxLength = 6
        Me.txtOrdem.Name = "txtOrdem"
        Me.txtOrdem.Size = New System.Drawing.Size(61, 21)
        Me.txtOrdem.TabIndex = 18
        '
        'lblSeq
        '
        Me.lblSeq.AutoSize = True
        Me.lblSeq.BackColor = System.Drawing.Color.Transparent
        Me.lblSeq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeq.Location = New System.Drawing.Point(112, 47)
        Me.lblSeq.Name = "lblSeq"
        Me.lblSeq.Size = New System.Drawing.Size(61, 15)
        Me.lblSeq.TabIndex = 17
        Me.lblSeq.Text = "Sequencia"
        '
        'btnCancelar
        '
        Me.btnCancelar.ForeColor = System.Drawing.Color.Crimson
        Me.btnCancelar.Image = My.Resources.Resources.arrow_refresh
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelar.Location = New System.Drawing.Point(371, 110)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(77, 40)
        Me.btnCancelar.TabIndex = 16
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'cmbPgmMotorista
        '
        Me.cmbPgmMotorista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPgmMotorista.FormattingEnabled = True
        Me.cmbPgmMotorista.Location = New System.Drawing.Point(303, 14)
        Me.cmbPgmMotorista.Name = "cmbPgmMotorista"
        Me.cmbPgmMotorista.Size = New System.Drawing.Size(131, 23)
        Me.cmbPgmMotorista.TabIndex = 15
        '
        'lblProduto
        '
        Me.lblProduto.AutoSize = True
        Me.lblProduto.BackColor = System.Drawing.Color.Transparent
        Me.lblProduto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProduto.Location = New System.Drawing.Point(6, 80)
        Me.lblProduto.Name = "lblProduto"
        Me.lblProduto.Size = New System.Drawing.Size(49, 15)
        Me.lblProduto.TabIndex = 14
        Me.lblProduto.Text = "Produto:"
        '
        'labelOrdem
        '
        Me.labelOrdem.AutoSize = True
        Me.labelOrdem.BackColor = System.Drawing.Color.Transparent
        Me.labelOrdem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelOrdem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelOrdem.Location = New System.Drawing.Point(6, 139)
        Me.labelOrdem.Name = "labelOrdem"
        Me.labelOrdem.Size = New System.Drawing.Size(107, 13)
        Me.labelOrdem.TabIndex = 13
        Me.labelOrdem.Text = "Num. da Ordem"
        '
        'PicFoto
        '
        Me.PicFoto.BackColor = System.Drawing.Color.Transparent
        Me.PicFoto.Image = My.Resources.Resources.Caminhao2
        Me.PicFoto.Location = New System.Drawing.Point(454, 14)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(77, 90)
        Me.PicFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFoto.TabIndex = 12
        Me.PicFoto.TabStop = False
        '
        'btnConfirma
        '
        Me.btnConfirma.Enabled = False
        Me.btnConfirma.Image = My.Resources.Resources.tick
        Me.btnConfirma.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConfirma.Location = New System.Drawing.Point(454, 110)
        Me.btnConfirma.Name = "btnConfirma"
        Me.btnConfirma.Size = New System.Drawing.Size(77, 40)
        Me.btnConfirma.TabIndex = 11
        Me.btnConfirma.Text = "Confirmar"
        Me.btnConfirma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConfirma.UseVisualStyleBackColor = True
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.FormattingEnabled = True
        Me.cmbTipo.Items.AddRange(New Object() {"Parcial", "Total"})
        Me.cmbTipo.Location = New System.Drawing.Point(135, 14)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(94, 23)
        Me.cmbTipo.TabIndex = 10
        Me.cmbTipo.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(237, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Motorista:"
        '
        'txtQtd
        '
        Me.txtQtd.Enabled = False
        Me.txtQtd.Location = New System.Drawing.Point(367, 44)
        Me.txtQtd.MaxLength = 8
        Me.txtQtd.Name = "txtQtd"
        Me.txtQtd.Size = New System.Drawing.Size(67, 23)
        Me.txtQtd.TabIndex = 4
        Me.txtQtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPedido
        '
        Me.txtPedido.Enabled = False
        Me.txtPedido.Location = New System.Drawing.Point(56, 14)
        Me.txtPedido.MaxLength = 6
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.Size = New System.Drawing.Size(61, 23)
        Me.txtPedido.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(328, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Qtd.:"
        '
        'lblCodigo
        '
        Me.lblCodigo.AutoSize = True
        Me.lblCodigo.BackColor = System.Drawing.Color.Transparent
        Me.lblCodigo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodigo.Location = New System.Drawing.Point(6, 47)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(42, 15)
        Me.lblCodigo.TabIndex = 1
        Me.lblCodigo.Text = "Codigo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pedido:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnVale)
        Me.Panel1.Controls.Add(Me.cmbMudMot)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.btnTroca)
        Me.Panel1.Controls.Add(Me.btnPedido)
        Me.Panel1.Controls.Add(Me.DgvItemPed)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnSair)
        Me.Panel1.Controls.Add(Me.btnImpOrdem)
        Me.Panel1.Location = New System.Drawing.Point(565, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(382, 629)
        Me.Panel1.TabIndex = 2
        '
        'btnVale
        '
        Me.btnVale.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnVale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnVale.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVale.ForeColor = System.Drawing.Color.Maroon
        Me.btnVale.Location = New System.Drawing.Point(192, 550)
        Me.btnVale.Name = "btnVale"
        Me.btnVale.Size = New System.Drawing.Size(90, 39)
        Me.btnVale.TabIndex = 16
        Me.btnVale.Text = "Imprimir" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&Vale"
        Me.btnVale.UseVisualStyleBackColor = True
        '
        'cmbMudMot
        '
        Me.cmbMudMot.BackColor = System.Drawing.SystemColors.Info
        Me.cmbMudMot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMudMot.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMudMot.FormattingEnabled = True
        Me.cmbMudMot.Location = New System.Drawing.Point(98, 601)
        Me.cmbMudMot.Name = "cmbMudMot"
        Me.cmbMudMot.Size = New System.Drawing.Size(133, 25)
        Me.cmbMudMot.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(3, 604)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "    Novo Mot."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnTroca
        '
        Me.btnTroca.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTroca.ForeColor = System.Drawing.Color.DarkRed
        Me.btnTroca.Location = New System.Drawing.Point(246, 595)
        Me.btnTroca.Name = "btnTroca"
        Me.btnTroca.Size = New System.Drawing.Size(133, 29)
        Me.btnTroca.TabIndex = 8
        Me.btnTroca.Text = "&Trocar Motorista"
        Me.btnTroca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTroca.UseVisualStyleBackColor = True
        '
        'btnPedido
        '
        Me.btnPedido.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnPedido.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPedido.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPedido.ForeColor = System.Drawing.Color.Black
        Me.btnPedido.Location = New System.Drawing.Point(0, 550)
        Me.btnPedido.Name = "btnPedido"
        Me.btnPedido.Size = New System.Drawing.Size(90, 39)
        Me.btnPedido.TabIndex = 7
        Me.btnPedido.Text = "Relação" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&Pedido"
        Me.btnPedido.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPedido.UseVisualStyleBackColor = True
        '
        'DgvItemPed
        '
        Me.DgvItemPed.AllowUserToAddRows = False
        Me.DgvItemPed.AllowUserToDeleteRows = False
        Me.DgvItemPed.BackgroundColor = System.Drawing.Color.Silver
        Me.DgvItemPed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DgvItemPed.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvItemPed.Location = New System.Drawing.Point(3, 203)
        Me.DgvItemPed.Name = "DgvItemPed"
        Me.DgvItemPed.ReadOnly = True
        Me.DgvItemPed.RowHeadersVisible = False
        Me.DgvItemPed.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvItemPed.Size = New System.Drawing.Size(376, 340)
        Me.DgvItemPed.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.CadetBlue
        Me.GroupBox2.Controls.Add(Me.lblObservacao)
        Me.GroupBox2.Controls.Add(Me.lblPedido)
        Me.GroupBox2.Controls.Add(Me.lblTelefone)
        Me.GroupBox2.Controls.Add(Me.lblCEP)
        Me.GroupBox2.Controls.Add(Me.lblBairro)
        Me.GroupBox2.Controls.Add(Me.lblEndereco)
        Me.GroupBox2.Controls.Add(Me.lblNome)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(376, 193)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dados do Cliente / Pedido"
        '
        'lblObservacao
        '
        Me.lblObservacao.AutoSize = True
        Me.lblObservacao.BackColor = System.Drawing.Color.Transparent
        Me.lblObservacao.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservacao.ForeColor = System.Drawing.Color.Maroon
        Me.lblObservacao.Location = New System.Drawing.Point(6, 173)
        Me.lblObservacao.Name = "lblObservacao"
        Me.lblObservacao.Size = New System.Drawing.Size(68, 15)
        Me.lblObservacao.TabIndex = 6
        Me.lblObservacao.Text = "Observacao"
        '
        'lblPedido
        '
        Me.lblPedido.AutoSize = True
        Me.lblPedido.BackColor = System.Drawing.Color.Transparent
        Me.lblPedido.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPedido.ForeColor = System.Drawing.Color.Black
        Me.lblPedido.Location = New System.Drawing.Point(6, 20)
        Me.lblPedido.Name = "lblPedido"
        Me.lblPedido.Size = New System.Drawing.Size(51, 13)
        Me.lblPedido.TabIndex = 5
        Me.lblPedido.Text = "Pedido"
        '
        'lblTelefone
        '
        Me.lblTelefone.AutoSize = True
        Me.lblTelefone.BackColor = System.Drawing.Color.Transparent
        Me.lblTelefone.ForeColor = System.Drawing.Color.Black
        Me.lblTelefone.Location = New System.Drawing.Point(6, 140)
        Me.lblTelefone.Name = "lblTelefone"
        Me.lblTelefone.Size = New System.Drawing.Size(55, 13)
        Me.lblTelefone.TabIndex = 4
        Me.lblTelefone.Text = "Telefone"
        '
        'lblCEP
        '
        Me.lblCEP.AutoSize = True
        Me.lblCEP.BackColor = System.Drawing.Color.Transparent
        Me.lblCEP.ForeColor = System.Drawing.Color.Black
        Me.lblCEP.Location = New System.Drawing.Point(232, 110)
        Me.lblCEP.Name = "lblCEP"
        Me.lblCEP.Size = New System.Drawing.Size(30, 13)
        Me.lblCEP.TabIndex = 3
        Me.lblCEP.Text = "CEP"
        '
        'lblBairro
        '
        Me.lblBairro.AutoSize = True
        Me.lblBairro.BackColor = System.Drawing.Color.Transparent
        Me.lblBairro.ForeColor = System.Drawing.Color.Black
        Me.lblBairro.Location = New System.Drawing.Point(6, 110)
        Me.lblBairro.Name = "lblBairro"
        Me.lblBairro.Size = New System.Drawing.Size(42, 13)
        Me.lblBairro.TabIndex = 2
        Me.lblBairro.Text = "Bairro"
        '
        'lblEndereco
        '
        Me.lblEndereco.AutoSize = True
        Me.lblEndereco.BackColor = System.Drawing.Color.Transparent
        Me.lblEndereco.ForeColor = System.Drawing.Color.Black
        Me.lblEndereco.Location = New System.Drawing.Point(6, 80)
        Me.lblEndereco.Name = "lblEndereco"
        Me.lblEndereco.Size = New System.Drawing.Size(60, 13)
        Me.lblEndereco.TabIndex = 1
        Me.lblEndereco.Text = "Endereco"
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.BackColor = System.Drawing.Color.Transparent
        Me.lblNome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.ForeColor = System.Drawing.Color.Black
        Me.lblNome.Location = New System.Drawing.Point(6, 50)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(44, 13)
        Me.lblNome.TabIndex = 0
        Me.lblNome.Text = "Nome"
        '
        'btnSair
        '
        Me.btnSair.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.ForeColor = System.Drawing.Color.Black
        Me.btnSair.Location = New System.Drawing.Point(289, 549)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(90, 39)
        Me.btnSair.TabIndex = 6
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnImpOrdem
        '
        Me.btnImpOrdem.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnImpOrdem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImpOrdem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpOrdem.ForeColor = System.Drawing.Color.Black
        Me.btnImpOrdem.Location = New System.Drawing.Point(96, 550)
        Me.btnImpOrdem.Name = "btnImpOrdem"
        Me.btnImpOrdem.Size = New System.Drawing.Size(90, 39)
        Me.btnImpOrdem.TabIndex = 5
        Me.btnImpOrdem.Text = "Imprimir" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&Ordem"
        Me.btnImpOrdem.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(12, 642)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "    Filtro"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(234, 363)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "     Programado"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(18, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(157, 17)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "     Entregas Referentes a:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Entregas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImage = My.Resources.Resources.rain_icon
        Me.ClientSize = New System.Drawing.Size(959, 671)
        Me.Controls.Add(Me.txtOrdem2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbMotorista)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.dgvEntrega)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Dgv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Entregas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Entradas de Mercadorias"
        CType(Me.Dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEntrega, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DgvItemPed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtQtd As System.Windows.Forms.TextBox
    Friend WithEvents txtPedido As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DgvItemPed As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTelefone As System.Windows.Forms.Label
    Friend WithEvents lblCEP As System.Windows.Forms.Label
    Friend WithEvents lblBairro As System.Windows.Forms.Label
    Friend WithEvents lblEndereco As System.Windows.Forms.Label
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents btnImpOrdem As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents dgvEntrega As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnConfirma As System.Windows.Forms.Button
    Friend WithEvents lblPedido As System.Windows.Forms.Label
    Friend WithEvents btnPedido As System.Windows.Forms.Button
    Friend WithEvents PicFoto As System.Windows.Forms.PictureBox
    Friend WithEvents labelOrdem As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblProduto As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbMotorista As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPgmMotorista As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents lblSeq As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnTroca As System.Windows.Forms.Button
    Friend WithEvents cmbMudMot As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOrdem As System.Windows.Forms.TextBox
    Friend WithEvents txtOrdem2 As System.Windows.Forms.TextBox
    Friend WithEvents lblObservacao As System.Windows.Forms.Label
    Friend WithEvents lblObs As System.Windows.Forms.Label
    Friend WithEvents btnVale As System.Windows.Forms.Button
End Class
