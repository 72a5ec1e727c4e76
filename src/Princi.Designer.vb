Partial Class Princi
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.dgv2 = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.cmbCampo = New System.Windows.Forms.ComboBox()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvPedido = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvEntrePen = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvRank = New System.Windows.Forms.DataGridView()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbPesquisa = New System.Windows.Forms.ComboBox()
        Me.lblLegenda = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.VendasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.LançPFuncionáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CupomFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TransferenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntregasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RealizadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgramadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioDeEntregasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConfirmaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColetarArqDeProgramaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PedidosDeTerceirosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapaVendasComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradaDeProdutosViaNFeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradaAvulsaDeProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatóriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FornecedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuncionáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NCMsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitariosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarSenhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RelatorioTributarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvioDeArquivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarCupomSATCanceladoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrocaDeUsuárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegistroDoSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PicNFe = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSLVerSistema = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSLSATECF = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PicDespesa = New System.Windows.Forms.PictureBox()
        Me.PicLeitor = New System.Windows.Forms.PictureBox()
        Me.PicCEP = New System.Windows.Forms.PictureBox()
        Me.PicCupom = New System.Windows.Forms.PictureBox()
        Me.PicCompra = New System.Windows.Forms.PictureBox()
        Me.PicMaps = New System.Windows.Forms.PictureBox()
        Me.PicEntre = New System.Windows.Forms.PictureBox()
        Me.PicFecha = New System.Windows.Forms.PictureBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.picFoto = New System.Windows.Forms.PictureBox()
        Me.PicPedido = New System.Windows.Forms.PictureBox()
        Me.MapaDeMovimentacaoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvEntrePen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvRank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PicNFe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PicDespesa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLeitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCEP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCupom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMaps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicEntre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.ColumnHeadersVisible = False
        Me.dgv.Location = New System.Drawing.Point(4, 487)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(410, 157)
        Me.dgv.TabIndex = 6
        '
        'TextBox1
        '
        Me.TextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox1.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(4, 436)
        Me.TextBox1.MaxLength = 60
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(410, 30)
        Me.TextBox1.TabIndex = 7
        '
        'dgv2
        '
        Me.dgv2.AllowUserToAddRows = False
        Me.dgv2.AllowUserToDeleteRows = False
        Me.dgv2.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv2.ColumnHeadersVisible = False
        Me.dgv2.Location = New System.Drawing.Point(420, 487)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.ReadOnly = True
        Me.dgv2.RowHeadersVisible = False
        Me.dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv2.Size = New System.Drawing.Size(546, 157)
        Me.dgv2.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(1, 469)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Orçamentos em Aberto"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(417, 469)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Pedidos a contar de."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(1, 389)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 15)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Campo de Pesquisa"
        '
        'txtNome
        '
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(420, 436)
        Me.txtNome.MaxLength = 60
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(527, 30)
        Me.txtNome.TabIndex = 8
        '
        'dgvItem
        '
        Me.dgvItem.AllowUserToAddRows = False
        Me.dgvItem.AllowUserToDeleteRows = False
        Me.dgvItem.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvItem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItem.ColumnHeadersVisible = False
        Me.dgvItem.Location = New System.Drawing.Point(184, 497)
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.ReadOnly = True
        Me.dgvItem.RowHeadersVisible = False
        Me.dgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItem.Size = New System.Drawing.Size(573, 132)
        Me.dgvItem.TabIndex = 14
        Me.dgvItem.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gold
        Me.Label7.Location = New System.Drawing.Point(368, 259)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 23)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Item"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.Location = New System.Drawing.Point(367, 300)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 29)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Valor"
        Me.Label8.Visible = False
        '
        'dtpData
        '
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(551, 467)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(97, 20)
        Me.dtpData.TabIndex = 18
        '
        'cmbCampo
        '
        Me.cmbCampo.BackColor = System.Drawing.Color.OldLace
        Me.cmbCampo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCampo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbCampo.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCampo.FormattingEnabled = True
        Me.cmbCampo.Items.AddRange(New Object() {"Nome", "Endereco", "NumPedido", "Valor"})
        Me.cmbCampo.Location = New System.Drawing.Point(4, 407)
        Me.cmbCampo.Name = "cmbCampo"
        Me.cmbCampo.Size = New System.Drawing.Size(121, 23)
        Me.cmbCampo.TabIndex = 19
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.BackColor = System.Drawing.Color.MintCream
        Me.MonthCalendar1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthCalendar1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MonthCalendar1.Location = New System.Drawing.Point(4, 221)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.ShowWeekNumbers = True
        Me.MonthCalendar1.TabIndex = 22
        Me.MonthCalendar1.TitleBackColor = System.Drawing.Color.SlateGray
        Me.MonthCalendar1.TitleForeColor = System.Drawing.Color.Black
        Me.MonthCalendar1.TrailingForeColor = System.Drawing.Color.Red
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(259, 71)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(579, 182)
        Me.TabControl1.TabIndex = 30
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvPedido)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(571, 156)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Pedidos Programados Para Entrega"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvPedido
        '
        Me.dgvPedido.AllowUserToAddRows = False
        Me.dgvPedido.AllowUserToDeleteRows = False
        Me.dgvPedido.BackgroundColor = System.Drawing.Color.DarkGray
        Me.dgvPedido.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPedido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPedido.ColumnHeadersVisible = False
        Me.dgvPedido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPedido.Location = New System.Drawing.Point(3, 3)
        Me.dgvPedido.Name = "dgvPedido"
        Me.dgvPedido.ReadOnly = True
        Me.dgvPedido.RowHeadersVisible = False
        Me.dgvPedido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPedido.Size = New System.Drawing.Size(565, 150)
        Me.dgvPedido.TabIndex = 21
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvEntrePen)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(571, 156)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Entregas Pendentes"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvEntrePen
        '
        Me.dgvEntrePen.AllowUserToAddRows = False
        Me.dgvEntrePen.AllowUserToDeleteRows = False
        Me.dgvEntrePen.BackgroundColor = System.Drawing.Color.DarkGray
        Me.dgvEntrePen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvEntrePen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEntrePen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEntrePen.Location = New System.Drawing.Point(0, 0)
        Me.dgvEntrePen.Name = "dgvEntrePen"
        Me.dgvEntrePen.ReadOnly = True
        Me.dgvEntrePen.RowHeadersVisible = False
        Me.dgvEntrePen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntrePen.Size = New System.Drawing.Size(571, 156)
        Me.dgvEntrePen.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.SlateGray
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Yellow
        Me.Label9.Location = New System.Drawing.Point(807, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 16)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Label9"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dgvRank)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(844, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 149)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ranking do Mês"
        '
        'dgvRank
        '
        Me.dgvRank.AllowUserToAddRows = False
        Me.dgvRank.AllowUserToDeleteRows = False
        Me.dgvRank.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvRank.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvRank.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRank.ColumnHeadersVisible = False
        Me.dgvRank.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRank.Location = New System.Drawing.Point(3, 16)
        Me.dgvRank.Name = "dgvRank"
        Me.dgvRank.ReadOnly = True
        Me.dgvRank.RowHeadersVisible = False
        Me.dgvRank.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRank.Size = New System.Drawing.Size(178, 130)
        Me.dgvRank.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.SlateGray
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Thistle
        Me.Label11.Location = New System.Drawing.Point(807, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 16)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Label11"
        '
        'cmbPesquisa
        '
        Me.cmbPesquisa.BackColor = System.Drawing.SystemColors.Info
        Me.cmbPesquisa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPesquisa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPesquisa.FormattingEnabled = True
        Me.cmbPesquisa.Items.AddRange(New Object() {"Pesquisa de Produtos por Descricao", "Pesquisa de Produtos por Código de Barras"})
        Me.cmbPesquisa.Location = New System.Drawing.Point(420, 409)
        Me.cmbPesquisa.Name = "cmbPesquisa"
        Me.cmbPesquisa.Size = New System.Drawing.Size(300, 24)
        Me.cmbPesquisa.TabIndex = 42
        '
        'lblLegenda
        '
        Me.lblLegenda.AutoSize = True
        Me.lblLegenda.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblLegenda.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegenda.ForeColor = System.Drawing.Color.DimGray
        Me.lblLegenda.Location = New System.Drawing.Point(1, 179)
        Me.lblLegenda.Name = "lblLegenda"
        Me.lblLegenda.Size = New System.Drawing.Size(23, 18)
        Me.lblLegenda.TabIndex = 44
        Me.lblLegenda.Text = "..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.LightGray
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 42)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1035, 25)
        Me.ToolStrip1.TabIndex = 27
        Me.ToolStrip1.Text = "Minimizar"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButton1.Image = My.Resources.Resources._9716_64x64
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(72, 22)
        Me.ToolStripButton1.Text = "Sintegra"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.Image = My.Resources.Resources.nfp
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(147, 22)
        Me.ToolStripButton3.Text = "Secretaria da Fazenda"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton4.ForeColor = System.Drawing.Color.DarkGreen
        Me.ToolStripButton4.Image = My.Resources.Resources.arrow_down
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripButton4.Text = "Minimizar"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButton2.Image = My.Resources.Resources.calculator
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(91, 22)
        Me.ToolStripButton2.Text = "Calculadora"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.SlateGray
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VendasToolStripMenuItem, Me.EntregasToolStripMenuItem, Me.ComprasToolStripMenuItem, Me.RelatóriosToolStripMenuItem, Me.SuporteToolStripMenuItem, Me.AjudaToolStripMenuItem, Me.CadastrosToolStripMenuItem, Me.SobreToolStripMenuItem, Me.UtilitariosToolStripMenuItem1, Me.SairToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1035, 42)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'VendasToolStripMenuItem
        '
        Me.VendasToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.VendasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PedidoToolStripMenuItem, Me.ToolStripSeparator1, Me.LançPFuncionáriosToolStripMenuItem, Me.CupomFiscalToolStripMenuItem, Me.ToolStripSeparator2, Me.TransferenciasToolStripMenuItem})
        Me.VendasToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VendasToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.VendasToolStripMenuItem.Image = My.Resources.Resources.CartaoCred
        Me.VendasToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.VendasToolStripMenuItem.Name = "VendasToolStripMenuItem"
        Me.VendasToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.VendasToolStripMenuItem.Size = New System.Drawing.Size(68, 38)
        Me.VendasToolStripMenuItem.Text = "&Vendas"
        Me.VendasToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'PedidoToolStripMenuItem
        '
        Me.PedidoToolStripMenuItem.Name = "PedidoToolStripMenuItem"
        Me.PedidoToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.PedidoToolStripMenuItem.Text = "&Pedido"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(252, 6)
        '
        'LançPFuncionáriosToolStripMenuItem
        '
        Me.LançPFuncionáriosToolStripMenuItem.Name = "LançPFuncionáriosToolStripMenuItem"
        Me.LançPFuncionáriosToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.LançPFuncionáriosToolStripMenuItem.Text = "&Movimentação de Caixa"
        '
        'CupomFiscalToolStripMenuItem
        '
        Me.CupomFiscalToolStripMenuItem.Name = "CupomFiscalToolStripMenuItem"
        Me.CupomFiscalToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.CupomFiscalToolStripMenuItem.Text = "&Cupom Fiscal"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(252, 6)
        '
        'TransferenciasToolStripMenuItem
        '
        Me.TransferenciasToolStripMenuItem.Name = "TransferenciasToolStripMenuItem"
        Me.TransferenciasToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.TransferenciasToolStripMenuItem.Text = "&Transferencias de Produtos"
        '
        'EntregasToolStripMenuItem
        '
        Me.EntregasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RealizadasToolStripMenuItem, Me.ProgramadasToolStripMenuItem, Me.RelatórioDeEntregasToolStripMenuItem, Me.ToolStripSeparator3, Me.ConfirmaçãoToolStripMenuItem, Me.ColetarArqDeProgramaçãoToolStripMenuItem, Me.ToolStripSeparator6, Me.PedidosDeTerceirosToolStripMenuItem})
        Me.EntregasToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntregasToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.EntregasToolStripMenuItem.Image = My.Resources.Resources.Caminhao2
        Me.EntregasToolStripMenuItem.Name = "EntregasToolStripMenuItem"
        Me.EntregasToolStripMenuItem.Size = New System.Drawing.Size(77, 38)
        Me.EntregasToolStripMenuItem.Text = "&Entregas"
        Me.EntregasToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'RealizadasToolStripMenuItem
        '
        Me.RealizadasToolStripMenuItem.Name = "RealizadasToolStripMenuItem"
        Me.RealizadasToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.RealizadasToolStripMenuItem.Text = "&Consultas/Confirmações"
        '
        'ProgramadasToolStripMenuItem
        '
        Me.ProgramadasToolStripMenuItem.Name = "ProgramadasToolStripMenuItem"
        Me.ProgramadasToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.ProgramadasToolStripMenuItem.Text = "&Programar Entregas"
        '
        'RelatórioDeEntregasToolStripMenuItem
        '
        Me.RelatórioDeEntregasToolStripMenuItem.Name = "RelatórioDeEntregasToolStripMenuItem"
        Me.RelatórioDeEntregasToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.RelatórioDeEntregasToolStripMenuItem.Text = "&Relatório de Entregas"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(304, 6)
        '
        'ConfirmaçãoToolStripMenuItem
        '
        Me.ConfirmaçãoToolStripMenuItem.Enabled = False
        Me.ConfirmaçãoToolStripMenuItem.Name = "ConfirmaçãoToolStripMenuItem"
        Me.ConfirmaçãoToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.ConfirmaçãoToolStripMenuItem.Text = "&Gerar Arquivo de Programação"
        '
        'ColetarArqDeProgramaçãoToolStripMenuItem
        '
        Me.ColetarArqDeProgramaçãoToolStripMenuItem.Enabled = False
        Me.ColetarArqDeProgramaçãoToolStripMenuItem.Name = "ColetarArqDeProgramaçãoToolStripMenuItem"
        Me.ColetarArqDeProgramaçãoToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.ColetarArqDeProgramaçãoToolStripMenuItem.Text = "&Coletar Arq. de Programação"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(304, 6)
        '
        'PedidosDeTerceirosToolStripMenuItem
        '
        Me.PedidosDeTerceirosToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PedidosDeTerceirosToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.PedidosDeTerceirosToolStripMenuItem.Name = "PedidosDeTerceirosToolStripMenuItem"
        Me.PedidosDeTerceirosToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.PedidosDeTerceirosToolStripMenuItem.Text = "Pedidos de Terceiros (Remoto)"
        '
        'ComprasToolStripMenuItem
        '
        Me.ComprasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultaToolStripMenuItem1, Me.PedidoToolStripMenuItem1, Me.MapaVendasComprasToolStripMenuItem, Me.EntradaDeProdutosViaNFeToolStripMenuItem, Me.EntradaAvulsaDeProdutosToolStripMenuItem})
        Me.ComprasToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComprasToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.ComprasToolStripMenuItem.Image = My.Resources.Resources.Network_2_icon
        Me.ComprasToolStripMenuItem.Name = "ComprasToolStripMenuItem"
        Me.ComprasToolStripMenuItem.Size = New System.Drawing.Size(122, 38)
        Me.ComprasToolStripMenuItem.Text = "&Movimentações"
        Me.ComprasToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ConsultaToolStripMenuItem1
        '
        Me.ConsultaToolStripMenuItem1.Name = "ConsultaToolStripMenuItem1"
        Me.ConsultaToolStripMenuItem1.Size = New System.Drawing.Size(301, 22)
        Me.ConsultaToolStripMenuItem1.Text = "&Consulta"
        '
        'PedidoToolStripMenuItem1
        '
        Me.PedidoToolStripMenuItem1.Name = "PedidoToolStripMenuItem1"
        Me.PedidoToolStripMenuItem1.Size = New System.Drawing.Size(301, 22)
        Me.PedidoToolStripMenuItem1.Text = "&Pedido"
        '
        'MapaVendasComprasToolStripMenuItem
        '
        Me.MapaVendasComprasToolStripMenuItem.Name = "MapaVendasComprasToolStripMenuItem"
        Me.MapaVendasComprasToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.MapaVendasComprasToolStripMenuItem.Text = "&Mapa Vendas/Compras"
        '
        'EntradaDeProdutosViaNFeToolStripMenuItem
        '
        Me.EntradaDeProdutosViaNFeToolStripMenuItem.Name = "EntradaDeProdutosViaNFeToolStripMenuItem"
        Me.EntradaDeProdutosViaNFeToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.EntradaDeProdutosViaNFeToolStripMenuItem.Text = "&Entrada de Produtos Via NFe"
        '
        'EntradaAvulsaDeProdutosToolStripMenuItem
        '
        Me.EntradaAvulsaDeProdutosToolStripMenuItem.ForeColor = System.Drawing.Color.DarkGreen
        Me.EntradaAvulsaDeProdutosToolStripMenuItem.Name = "EntradaAvulsaDeProdutosToolStripMenuItem"
        Me.EntradaAvulsaDeProdutosToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.EntradaAvulsaDeProdutosToolStripMenuItem.Text = "Movimentação &Avulsa de Produtos"
        '
        'RelatóriosToolStripMenuItem
        '
        Me.RelatóriosToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelatóriosToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.RelatóriosToolStripMenuItem.Image = My.Resources.Resources.Presentation_icon
        Me.RelatóriosToolStripMenuItem.Name = "RelatóriosToolStripMenuItem"
        Me.RelatóriosToolStripMenuItem.Size = New System.Drawing.Size(91, 38)
        Me.RelatóriosToolStripMenuItem.Text = "Es&tatísticas"
        Me.RelatóriosToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'SuporteToolStripMenuItem
        '
        Me.SuporteToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuporteToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SuporteToolStripMenuItem.Image = My.Resources.Resources.Network_2_icon
        Me.SuporteToolStripMenuItem.Name = "SuporteToolStripMenuItem"
        Me.SuporteToolStripMenuItem.Size = New System.Drawing.Size(70, 38)
        Me.SuporteToolStripMenuItem.Text = "S&uporte"
        Me.SuporteToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'AjudaToolStripMenuItem
        '
        Me.AjudaToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AjudaToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.AjudaToolStripMenuItem.Image = My.Resources.Resources.help
        Me.AjudaToolStripMenuItem.Name = "AjudaToolStripMenuItem"
        Me.AjudaToolStripMenuItem.Size = New System.Drawing.Size(57, 38)
        Me.AjudaToolStripMenuItem.Text = "&Ajuda"
        Me.AjudaToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'CadastrosToolStripMenuItem
        '
        Me.CadastrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem, Me.FornecedoresToolStripMenuItem, Me.ProdutosToolStripMenuItem, Me.FuncionáriosToolStripMenuItem, Me.NCMsToolStripMenuItem})
        Me.CadastrosToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CadastrosToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.CadastrosToolStripMenuItem.Image = My.Resources.Resources.folder_users_icon
        Me.CadastrosToolStripMenuItem.Name = "CadastrosToolStripMenuItem"
        Me.CadastrosToolStripMenuItem.Size = New System.Drawing.Size(85, 38)
        Me.CadastrosToolStripMenuItem.Text = "&Cadastros"
        Me.CadastrosToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ClientesToolStripMenuItem.Text = "&Clientes"
        '
        'FornecedoresToolStripMenuItem
        '
        Me.FornecedoresToolStripMenuItem.Name = "FornecedoresToolStripMenuItem"
        Me.FornecedoresToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.FornecedoresToolStripMenuItem.Text = "&Fornecedores"
        '
        'ProdutosToolStripMenuItem
        '
        Me.ProdutosToolStripMenuItem.Name = "ProdutosToolStripMenuItem"
        Me.ProdutosToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ProdutosToolStripMenuItem.Text = "&Produtos"
        '
        'FuncionáriosToolStripMenuItem
        '
        Me.FuncionáriosToolStripMenuItem.Name = "FuncionáriosToolStripMenuItem"
        Me.FuncionáriosToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.FuncionáriosToolStripMenuItem.Text = "F&uncionários"
        '
        'NCMsToolStripMenuItem
        '
        Me.NCMsToolStripMenuItem.Name = "NCMsToolStripMenuItem"
        Me.NCMsToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.NCMsToolStripMenuItem.Text = "NCMs"
        '
        'SobreToolStripMenuItem
        '
        Me.SobreToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SobreToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SobreToolStripMenuItem.Image = My.Resources.Resources.application_cascade
        Me.SobreToolStripMenuItem.Name = "SobreToolStripMenuItem"
        Me.SobreToolStripMenuItem.Size = New System.Drawing.Size(57, 38)
        Me.SobreToolStripMenuItem.Text = "So&bre"
        Me.SobreToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'UtilitariosToolStripMenuItem1
        '
        Me.UtilitariosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UsuariosToolStripMenuItem, Me.AlterarSenhaToolStripMenuItem, Me.BackupToolStripMenuItem, Me.ToolStripSeparator5, Me.RelatorioTributarioToolStripMenuItem, Me.MapaDeMovimentacaoToolStripMenuItem, Me.EnvioDeArquivosToolStripMenuItem, Me.BuscarCupomSATCanceladoToolStripMenuItem, Me.ToolStripSeparator4, Me.TrocaDeUsuárioToolStripMenuItem, Me.ToolStripSeparator7, Me.RegistroDoSistemaToolStripMenuItem})
        Me.UtilitariosToolStripMenuItem1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtilitariosToolStripMenuItem1.ForeColor = System.Drawing.Color.Black
        Me.UtilitariosToolStripMenuItem1.Image = My.Resources.Resources.wrench
        Me.UtilitariosToolStripMenuItem1.Name = "UtilitariosToolStripMenuItem1"
        Me.UtilitariosToolStripMenuItem1.Size = New System.Drawing.Size(76, 38)
        Me.UtilitariosToolStripMenuItem1.Text = "&Utilitários"
        Me.UtilitariosToolStripMenuItem1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'UsuariosToolStripMenuItem
        '
        Me.UsuariosToolStripMenuItem.Name = "UsuariosToolStripMenuItem"
        Me.UsuariosToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.UsuariosToolStripMenuItem.Text = "&Usuarios"
        '
        'AlterarSenhaToolStripMenuItem
        '
        Me.AlterarSenhaToolStripMenuItem.Name = "AlterarSenhaToolStripMenuItem"
        Me.AlterarSenhaToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.AlterarSenhaToolStripMenuItem.Text = "&Alterar Senha"
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.BackupToolStripMenuItem.Text = "&Backup"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(271, 6)
        '
        'RelatorioTributarioToolStripMenuItem
        '
        Me.RelatorioTributarioToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.RelatorioTributarioToolStripMenuItem.Name = "RelatorioTributarioToolStripMenuItem"
        Me.RelatorioTributarioToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.RelatorioTributarioToolStripMenuItem.Text = "Relatório Trib&utário"
        '
        'EnvioDeArquivosToolStripMenuItem
        '
        Me.EnvioDeArquivosToolStripMenuItem.Name = "EnvioDeArquivosToolStripMenuItem"
        Me.EnvioDeArquivosToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.EnvioDeArquivosToolStripMenuItem.Text = "&Envio de Arquivos Fiscais"
        '
        'BuscarCupomSATCanceladoToolStripMenuItem
        '
        Me.BuscarCupomSATCanceladoToolStripMenuItem.ForeColor = System.Drawing.Color.Green
        Me.BuscarCupomSATCanceladoToolStripMenuItem.Name = "BuscarCupomSATCanceladoToolStripMenuItem"
        Me.BuscarCupomSATCanceladoToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.BuscarCupomSATCanceladoToolStripMenuItem.Text = "Buscar Cupom SAT Cancelado"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(271, 6)
        '
        'TrocaDeUsuárioToolStripMenuItem
        '
        Me.TrocaDeUsuárioToolStripMenuItem.Name = "TrocaDeUsuárioToolStripMenuItem"
        Me.TrocaDeUsuárioToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.TrocaDeUsuárioToolStripMenuItem.Text = "&Troca de Usuário"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(271, 6)
        '
        'RegistroDoSistemaToolStripMenuItem
        '
        Me.RegistroDoSistemaToolStripMenuItem.Name = "RegistroDoSistemaToolStripMenuItem"
        Me.RegistroDoSistemaToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.RegistroDoSistemaToolStripMenuItem.Text = "&Registro do Sistema"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SairToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SairToolStripMenuItem.Image = My.Resources.Resources.door_in
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(43, 38)
        Me.SairToolStripMenuItem.Text = "&Sair"
        Me.SairToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'PicNFe
        '
        Me.PicNFe.BackColor = System.Drawing.Color.Transparent
        Me.PicNFe.Image = My.Resources.Resources.nfe
        Me.PicNFe.Location = New System.Drawing.Point(972, 548)
        Me.PicNFe.Name = "PicNFe"
        Me.PicNFe.Size = New System.Drawing.Size(55, 45)
        Me.PicNFe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicNFe.TabIndex = 47
        Me.PicNFe.TabStop = False
        Me.PicNFe.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Gainsboro
        Me.StatusStrip1.BackgroundImage = My.Resources.Resources.rain_icon
        Me.StatusStrip1.Font = New System.Drawing.Font("Sylfaen", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.TSSLVerSistema, Me.TSSLSATECF})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 648)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1035, 22)
        Me.StatusStrip1.TabIndex = 46
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripStatusLabel1.Image = My.Resources.Resources.clock
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(160, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel2.Image = My.Resources.Resources.user_gray
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(166, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.DarkGreen
        Me.ToolStripStatusLabel3.Image = My.Resources.Resources.computer
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(160, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel4.Image = My.Resources.Resources.eye
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(36, 17)
        Me.ToolStripStatusLabel4.Text = "..."
        '
        'TSSLVerSistema
        '
        Me.TSSLVerSistema.BackColor = System.Drawing.Color.Transparent
        Me.TSSLVerSistema.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSLVerSistema.ForeColor = System.Drawing.Color.Red
        Me.TSSLVerSistema.Image = My.Resources.Resources.tick
        Me.TSSLVerSistema.Name = "TSSLVerSistema"
        Me.TSSLVerSistema.Size = New System.Drawing.Size(35, 22)
        Me.TSSLVerSistema.Text = "--"
        Me.TSSLVerSistema.Visible = False
        '
        'TSSLSATECF
        '
        Me.TSSLSATECF.BackColor = System.Drawing.Color.Transparent
        Me.TSSLSATECF.Font = New System.Drawing.Font("Sylfaen", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSLSATECF.ForeColor = System.Drawing.Color.Red
        Me.TSSLSATECF.Image = My.Resources.Resources.lightning
        Me.TSSLSATECF.Name = "TSSLSATECF"
        Me.TSSLSATECF.Size = New System.Drawing.Size(254, 22)
        Me.TSSLSATECF.Text = "Existem SAT/NFCe Não Impressos"
        Me.TSSLSATECF.Visible = False
        '
        'PicDespesa
        '
        Me.PicDespesa.BackColor = System.Drawing.Color.Transparent
        Me.PicDespesa.Image = My.Resources.Resources.Escala
        Me.PicDespesa.Location = New System.Drawing.Point(65, 71)
        Me.PicDespesa.Name = "PicDespesa"
        Me.PicDespesa.Size = New System.Drawing.Size(55, 45)
        Me.PicDespesa.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDespesa.TabIndex = 45
        Me.PicDespesa.TabStop = False
        '
        'PicLeitor
        '
        Me.PicLeitor.BackColor = System.Drawing.Color.Transparent
        Me.PicLeitor.Image = My.Resources.Resources.bar_code_icon
        Me.PicLeitor.Location = New System.Drawing.Point(189, 122)
        Me.PicLeitor.Name = "PicLeitor"
        Me.PicLeitor.Size = New System.Drawing.Size(55, 45)
        Me.PicLeitor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLeitor.TabIndex = 43
        Me.PicLeitor.TabStop = False
        '
        'PicCEP
        '
        Me.PicCEP.BackColor = System.Drawing.Color.Transparent
        Me.PicCEP.Image = My.Resources.Resources.map_icon
        Me.PicCEP.Location = New System.Drawing.Point(972, 497)
        Me.PicCEP.Name = "PicCEP"
        Me.PicCEP.Size = New System.Drawing.Size(55, 45)
        Me.PicCEP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCEP.TabIndex = 41
        Me.PicCEP.TabStop = False
        '
        'PicCupom
        '
        Me.PicCupom.BackColor = System.Drawing.Color.Transparent
        Me.PicCupom.Image = My.Resources.Resources._06_regua_icon_256x256
        Me.PicCupom.Location = New System.Drawing.Point(189, 71)
        Me.PicCupom.Name = "PicCupom"
        Me.PicCupom.Size = New System.Drawing.Size(55, 45)
        Me.PicCupom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCupom.TabIndex = 38
        Me.PicCupom.TabStop = False
        '
        'PicCompra
        '
        Me.PicCompra.BackColor = System.Drawing.Color.Transparent
        Me.PicCompra.Image = My.Resources.Resources.engenheiro002
        Me.PicCompra.Location = New System.Drawing.Point(126, 71)
        Me.PicCompra.Name = "PicCompra"
        Me.PicCompra.Size = New System.Drawing.Size(55, 45)
        Me.PicCompra.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCompra.TabIndex = 37
        Me.PicCompra.TabStop = False
        '
        'PicMaps
        '
        Me.PicMaps.BackColor = System.Drawing.Color.Transparent
        Me.PicMaps.Image = My.Resources.Resources.map_icon
        Me.PicMaps.Location = New System.Drawing.Point(128, 122)
        Me.PicMaps.Name = "PicMaps"
        Me.PicMaps.Size = New System.Drawing.Size(55, 45)
        Me.PicMaps.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicMaps.TabIndex = 36
        Me.PicMaps.TabStop = False
        '
        'PicEntre
        '
        Me.PicEntre.BackColor = System.Drawing.Color.Transparent
        Me.PicEntre.Image = My.Resources.Resources.Caminhao2
        Me.PicEntre.Location = New System.Drawing.Point(65, 122)
        Me.PicEntre.Name = "PicEntre"
        Me.PicEntre.Size = New System.Drawing.Size(55, 45)
        Me.PicEntre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicEntre.TabIndex = 35
        Me.PicEntre.TabStop = False
        '
        'PicFecha
        '
        Me.PicFecha.BackColor = System.Drawing.Color.Transparent
        Me.PicFecha.Image = My.Resources.Resources.calc_icon
        Me.PicFecha.Location = New System.Drawing.Point(4, 122)
        Me.PicFecha.Name = "PicFecha"
        Me.PicFecha.Size = New System.Drawing.Size(55, 45)
        Me.PicFecha.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFecha.TabIndex = 34
        Me.PicFecha.TabStop = False
        '
        'PicLogo
        '
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicLogo.Location = New System.Drawing.Point(844, 92)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(184, 82)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 28
        Me.PicLogo.TabStop = False
        '
        'picFoto
        '
        Me.picFoto.BackColor = System.Drawing.Color.Transparent
        Me.picFoto.Location = New System.Drawing.Point(261, 259)
        Me.picFoto.Name = "picFoto"
        Me.picFoto.Size = New System.Drawing.Size(100, 106)
        Me.picFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFoto.TabIndex = 17
        Me.picFoto.TabStop = False
        Me.picFoto.Visible = False
        '
        'PicPedido
        '
        Me.PicPedido.BackColor = System.Drawing.Color.Transparent
        Me.PicPedido.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PicPedido.Image = My.Resources.Resources.CartaoCred
        Me.PicPedido.InitialImage = Nothing
        Me.PicPedido.Location = New System.Drawing.Point(4, 71)
        Me.PicPedido.Name = "PicPedido"
        Me.PicPedido.Size = New System.Drawing.Size(55, 45)
        Me.PicPedido.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPedido.TabIndex = 2
        Me.PicPedido.TabStop = False
        '
        'MapaDeMovimentacaoToolStripMenuItem
        '
        Me.MapaDeMovimentacaoToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.MapaDeMovimentacaoToolStripMenuItem.Name = "MapaDeMovimentacaoToolStripMenuItem"
        Me.MapaDeMovimentacaoToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.MapaDeMovimentacaoToolStripMenuItem.Text = "Mapa de Movimentação"
        '
        'Princi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1035, 670)
        Me.Controls.Add(Me.PicNFe)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PicDespesa)
        Me.Controls.Add(Me.lblLegenda)
        Me.Controls.Add(Me.PicLeitor)
        Me.Controls.Add(Me.cmbPesquisa)
        Me.Controls.Add(Me.PicCEP)
        Me.Controls.Add(Me.PicCupom)
        Me.Controls.Add(Me.PicCompra)
        Me.Controls.Add(Me.PicMaps)
        Me.Controls.Add(Me.PicEntre)
        Me.Controls.Add(Me.PicFecha)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Controls.Add(Me.cmbCampo)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.picFoto)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dgvItem)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgv2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.PicPedido)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Princi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Frente de Caixa V.1.0.1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvEntrePen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvRank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PicNFe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PicDespesa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLeitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCEP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCupom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCompra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMaps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicEntre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFecha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPedido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PicPedido As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents VendasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PedidoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntregasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RealizadasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgramadasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PedidoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CadastrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FornecedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents dgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents ConfirmaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CupomFiscalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatóriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColetarArqDeProgramaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbCampo As System.Windows.Forms.ComboBox
    Friend WithEvents AjudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuporteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferenciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents SobreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapaVendasComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LançPFuncionáriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuncionáriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents UtilitariosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
