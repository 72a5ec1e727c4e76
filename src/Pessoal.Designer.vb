Partial Class Pessoal
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgv3 = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvPagar = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgvReceber = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLegenda = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.PessoalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuncionáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValeTransporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FolhaDePgtoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidoDeCompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradaDeProdutosViaNFeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrevisãoDeComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapaDeComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntregasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaConfirmaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgramaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioDeEntregasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GerarArquivoDeProgramaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColetarArquivoDeProgramaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasAReceberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.FornecedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasAPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EstatisticasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatorioTributarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BancosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarCréditosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalendárioDeVendasDasLojasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastroDeFormaDePagamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FechamentoDeCaixaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LançamentoDeDespesasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolhaCaixaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorrecaoDeCaixaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstoqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GruposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtualizaçãoDeEstoqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReajusteDePreçosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferenciaDeProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutosComEstoqueEmFaltaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapaDePosicaoDeEstoqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelaNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimentaçãoAvulsaDeProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CupomFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnviarArquivosFiscaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelamentoDeNFeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.DebloquearPedidoOrçamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlteraçãoDeSenhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrocaDeUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackUpLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistroDoSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComandosExternosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtivaçãoDeSoftWareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompactaçãoDoBancoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AcertoDeEstoqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransformarPedidoEmOrçamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistóricoDeExclusõesAlteraçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PicNFe = New System.Windows.Forms.PictureBox()
        Me.PicSuporte = New System.Windows.Forms.PictureBox()
        Me.PicFechamento = New System.Windows.Forms.PictureBox()
        Me.PicCliente = New System.Windows.Forms.PictureBox()
        Me.PicFuncionario = New System.Windows.Forms.PictureBox()
        Me.PicFolha = New System.Windows.Forms.PictureBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvPagar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvReceber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PicNFe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSuporte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFechamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFuncionario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFolha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'dtpData
        '
        Me.dtpData.Dock = System.Windows.Forms.DockStyle.Right
        Me.dtpData.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Location = New System.Drawing.Point(682, 27)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(260, 24)
        Me.dtpData.TabIndex = 30
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(169, 188)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(644, 183)
        Me.TabControl1.TabIndex = 31
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.dgv3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(636, 154)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Férias a Vencer"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgv3
        '
        Me.dgv3.AllowUserToAddRows = False
        Me.dgv3.AllowUserToDeleteRows = False
        Me.dgv3.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgv3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv3.ColumnHeadersVisible = False
        Me.dgv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv3.Location = New System.Drawing.Point(3, 3)
        Me.dgv3.Name = "dgv3"
        Me.dgv3.ReadOnly = True
        Me.dgv3.RowHeadersVisible = False
        Me.dgv3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv3.Size = New System.Drawing.Size(630, 148)
        Me.dgv3.TabIndex = 25
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgv)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(636, 154)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Experiências a Vencer"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(636, 154)
        Me.dgv.TabIndex = 29
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvPagar)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(636, 154)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contas a Pagar"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvPagar
        '
        Me.dgvPagar.AllowUserToAddRows = False
        Me.dgvPagar.AllowUserToDeleteRows = False
        Me.dgvPagar.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvPagar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPagar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagar.ColumnHeadersVisible = False
        Me.dgvPagar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPagar.Location = New System.Drawing.Point(3, 3)
        Me.dgvPagar.Name = "dgvPagar"
        Me.dgvPagar.ReadOnly = True
        Me.dgvPagar.RowHeadersVisible = False
        Me.dgvPagar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagar.Size = New System.Drawing.Size(630, 148)
        Me.dgvPagar.TabIndex = 23
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvReceber)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(636, 154)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Contas a Receber"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvReceber
        '
        Me.dgvReceber.AllowUserToAddRows = False
        Me.dgvReceber.AllowUserToDeleteRows = False
        Me.dgvReceber.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvReceber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvReceber.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReceber.ColumnHeadersVisible = False
        Me.dgvReceber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReceber.Location = New System.Drawing.Point(0, 0)
        Me.dgvReceber.Name = "dgvReceber"
        Me.dgvReceber.ReadOnly = True
        Me.dgvReceber.RowHeadersVisible = False
        Me.dgvReceber.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReceber.Size = New System.Drawing.Size(636, 154)
        Me.dgvReceber.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.LightYellow
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(693, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 19)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Label5"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 641)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 14)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "...."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 655)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "...."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkRed
        Me.Label2.Location = New System.Drawing.Point(0, 671)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 16)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 687)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 16)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Label1"
        '
        'lblLegenda
        '
        Me.lblLegenda.AutoSize = True
        Me.lblLegenda.BackColor = System.Drawing.Color.Transparent
        Me.lblLegenda.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegenda.ForeColor = System.Drawing.Color.Gold
        Me.lblLegenda.Location = New System.Drawing.Point(184, 100)
        Me.lblLegenda.Name = "lblLegenda"
        Me.lblLegenda.Size = New System.Drawing.Size(27, 19)
        Me.lblLegenda.TabIndex = 44
        Me.lblLegenda.Text = "..."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.LightYellow
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PessoalToolStripMenuItem, Me.ComprasToolStripMenuItem, Me.EntregasToolStripMenuItem, Me.ContasToolStripMenuItem, Me.EstoqueToolStripMenuItem, Me.SobreToolStripMenuItem, Me.VendasToolStripMenuItem, Me.UtilitáriosToolStripMenuItem, Me.SairToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(942, 27)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'PessoalToolStripMenuItem
        '
        Me.PessoalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FuncionáriosToolStripMenuItem, Me.ValeTransporteToolStripMenuItem, Me.ToolStripSeparator1, Me.FolhaDePgtoToolStripMenuItem})
        Me.PessoalToolStripMenuItem.Name = "PessoalToolStripMenuItem"
        Me.PessoalToolStripMenuItem.Size = New System.Drawing.Size(73, 23)
        Me.PessoalToolStripMenuItem.Text = "&Pessoal"
        '
        'FuncionáriosToolStripMenuItem
        '
        Me.FuncionáriosToolStripMenuItem.Name = "FuncionáriosToolStripMenuItem"
        Me.FuncionáriosToolStripMenuItem.Size = New System.Drawing.Size(190, 24)
        Me.FuncionáriosToolStripMenuItem.Text = "&Funcionários"
        '
        'ValeTransporteToolStripMenuItem
        '
        Me.ValeTransporteToolStripMenuItem.Name = "ValeTransporteToolStripMenuItem"
        Me.ValeTransporteToolStripMenuItem.Size = New System.Drawing.Size(190, 24)
        Me.ValeTransporteToolStripMenuItem.Text = "&Vale Transporte"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'FolhaDePgtoToolStripMenuItem
        '
        Me.FolhaDePgtoToolStripMenuItem.Name = "FolhaDePgtoToolStripMenuItem"
        Me.FolhaDePgtoToolStripMenuItem.Size = New System.Drawing.Size(190, 24)
        Me.FolhaDePgtoToolStripMenuItem.Text = "Folha de &Pgto"
        '
        'ComprasToolStripMenuItem
        '
        Me.ComprasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultaToolStripMenuItem, Me.PedidoDeCompraToolStripMenuItem, Me.EntradaDeProdutosViaNFeToolStripMenuItem, Me.ToolStripSeparator11, Me.PrevisãoDeComprasToolStripMenuItem, Me.MapaDeComprasToolStripMenuItem})
        Me.ComprasToolStripMenuItem.Name = "ComprasToolStripMenuItem"
        Me.ComprasToolStripMenuItem.Size = New System.Drawing.Size(84, 23)
        Me.ComprasToolStripMenuItem.Text = "&Compras"
        '
        'ConsultaToolStripMenuItem
        '
        Me.ConsultaToolStripMenuItem.Name = "ConsultaToolStripMenuItem"
        Me.ConsultaToolStripMenuItem.Size = New System.Drawing.Size(281, 24)
        Me.ConsultaToolStripMenuItem.Text = "&Consulta"
        '
        'PedidoDeCompraToolStripMenuItem
        '
        Me.PedidoDeCompraToolStripMenuItem.Name = "PedidoDeCompraToolStripMenuItem"
        Me.PedidoDeCompraToolStripMenuItem.Size = New System.Drawing.Size(281, 24)
        Me.PedidoDeCompraToolStripMenuItem.Text = "&Pedido de Compra"
        '
        'EntradaDeProdutosViaNFeToolStripMenuItem
        '
        Me.EntradaDeProdutosViaNFeToolStripMenuItem.Name = "EntradaDeProdutosViaNFeToolStripMenuItem"
        Me.EntradaDeProdutosViaNFeToolStripMenuItem.Size = New System.Drawing.Size(281, 24)
        Me.EntradaDeProdutosViaNFeToolStripMenuItem.Text = "&Entrada de Produtos Via NFe"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(278, 6)
        '
        'PrevisãoDeComprasToolStripMenuItem
        '
        Me.PrevisãoDeComprasToolStripMenuItem.Name = "PrevisãoDeComprasToolStripMenuItem"
        Me.PrevisãoDeComprasToolStripMenuItem.Size = New System.Drawing.Size(281, 24)
        Me.PrevisãoDeComprasToolStripMenuItem.Text = "P&revisão de Compras"
        '
        'MapaDeComprasToolStripMenuItem
        '
        Me.MapaDeComprasToolStripMenuItem.Name = "MapaDeComprasToolStripMenuItem"
        Me.MapaDeComprasToolStripMenuItem.Size = New System.Drawing.Size(281, 24)
        Me.MapaDeComprasToolStripMenuItem.Text = "&Mapa de Compras"
        '
        'EntregasToolStripMenuItem
        '
        Me.EntregasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultaConfirmaçãoToolStripMenuItem, Me.ProgramaçãoToolStripMenuItem, Me.RelatórioDeEntregasToolStripMenuItem, Me.ToolStripSeparator2, Me.GerarArquivoDeProgramaçãoToolStripMenuItem, Me.ColetarArquivoDeProgramaçãoToolStripMenuItem})
        Me.EntregasToolStripMenuItem.Name = "EntregasToolStripMenuItem"
        Me.EntregasToolStripMenuItem.Size = New System.Drawing.Size(82, 23)
        Me.EntregasToolStripMenuItem.Text = "En&tregas"
        '
        'ConsultaConfirmaçãoToolStripMenuItem
        '
        Me.ConsultaConfirmaçãoToolStripMenuItem.Name = "ConsultaConfirmaçãoToolStripMenuItem"
        Me.ConsultaConfirmaçãoToolStripMenuItem.Size = New System.Drawing.Size(309, 24)
        Me.ConsultaConfirmaçãoToolStripMenuItem.Text = "&Consulta/Confirmação"
        '
        'ProgramaçãoToolStripMenuItem
        '
        Me.ProgramaçãoToolStripMenuItem.Name = "ProgramaçãoToolStripMenuItem"
        Me.ProgramaçãoToolStripMenuItem.Size = New System.Drawing.Size(309, 24)
        Me.ProgramaçãoToolStripMenuItem.Text = "&Programação"
        '
        'RelatórioDeEntregasToolStripMenuItem
        '
        Me.RelatórioDeEntregasToolStripMenuItem.Name = "RelatórioDeEntregasToolStripMenuItem"
        Me.RelatórioDeEntregasToolStripMenuItem.Size = New System.Drawing.Size(309, 24)
        Me.RelatórioDeEntregasToolStripMenuItem.Text = "&Relatório de Entregas"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(306, 6)
        '
        'GerarArquivoDeProgramaçãoToolStripMenuItem
        '
        Me.GerarArquivoDeProgramaçãoToolStripMenuItem.Name = "GerarArquivoDeProgramaçãoToolStripMenuItem"
        Me.GerarArquivoDeProgramaçãoToolStripMenuItem.Size = New System.Drawing.Size(309, 24)
        Me.GerarArquivoDeProgramaçãoToolStripMenuItem.Text = "&Gerar Arquivo de Programação"
        '
        'ColetarArquivoDeProgramaçãoToolStripMenuItem
        '
        Me.ColetarArquivoDeProgramaçãoToolStripMenuItem.Name = "ColetarArquivoDeProgramaçãoToolStripMenuItem"
        Me.ColetarArquivoDeProgramaçãoToolStripMenuItem.Size = New System.Drawing.Size(309, 24)
        Me.ColetarArquivoDeProgramaçãoToolStripMenuItem.Text = "Coletar &Arquivo de Programação"
        '
        'ContasToolStripMenuItem
        '
        Me.ContasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem, Me.ContasAReceberToolStripMenuItem, Me.ToolStripSeparator4, Me.FornecedoresToolStripMenuItem, Me.ContasAPagarToolStripMenuItem, Me.ToolStripSeparator5, Me.EstatisticasToolStripMenuItem, Me.RelatorioTributarioToolStripMenuItem, Me.ToolStripSeparator6, Me.BancosToolStripMenuItem, Me.GerarCréditosToolStripMenuItem, Me.CalendárioDeVendasDasLojasToolStripMenuItem, Me.CadastroDeFormaDePagamentoToolStripMenuItem, Me.ToolStripSeparator3, Me.FechamentoDeCaixaToolStripMenuItem, Me.LançamentoDeDespesasToolStripMenuItem, Me.FolhaCaixaToolStripMenuItem, Me.CorrecaoDeCaixaToolStripMenuItem})
        Me.ContasToolStripMenuItem.Name = "ContasToolStripMenuItem"
        Me.ContasToolStripMenuItem.Size = New System.Drawing.Size(69, 23)
        Me.ContasToolStripMenuItem.Text = "C&ontas"
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.ClientesToolStripMenuItem.Text = "&Clientes"
        '
        'ContasAReceberToolStripMenuItem
        '
        Me.ContasAReceberToolStripMenuItem.Name = "ContasAReceberToolStripMenuItem"
        Me.ContasAReceberToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.ContasAReceberToolStripMenuItem.Text = "Contas a &Receber"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(315, 6)
        '
        'FornecedoresToolStripMenuItem
        '
        Me.FornecedoresToolStripMenuItem.Name = "FornecedoresToolStripMenuItem"
        Me.FornecedoresToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.FornecedoresToolStripMenuItem.Text = "F&ornecedores"
        '
        'ContasAPagarToolStripMenuItem
        '
        Me.ContasAPagarToolStripMenuItem.Name = "ContasAPagarToolStripMenuItem"
        Me.ContasAPagarToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.ContasAPagarToolStripMenuItem.Text = "Contas a &Pagar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(315, 6)
        '
        'EstatisticasToolStripMenuItem
        '
        Me.EstatisticasToolStripMenuItem.Name = "EstatisticasToolStripMenuItem"
        Me.EstatisticasToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.EstatisticasToolStripMenuItem.Text = "&Estatisticas"
        '
        'RelatorioTributarioToolStripMenuItem
        '
        Me.RelatorioTributarioToolStripMenuItem.Name = "RelatorioTributarioToolStripMenuItem"
        Me.RelatorioTributarioToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.RelatorioTributarioToolStripMenuItem.Text = "Relatório Trib&utário"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(315, 6)
        '
        'BancosToolStripMenuItem
        '
        Me.BancosToolStripMenuItem.Name = "BancosToolStripMenuItem"
        Me.BancosToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.BancosToolStripMenuItem.Text = "Cadastro de &Bancos"
        '
        'GerarCréditosToolStripMenuItem
        '
        Me.GerarCréditosToolStripMenuItem.Name = "GerarCréditosToolStripMenuItem"
        Me.GerarCréditosToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.GerarCréditosToolStripMenuItem.Text = "Gerar Créditos de Cartões"
        '
        'CalendárioDeVendasDasLojasToolStripMenuItem
        '
        Me.CalendárioDeVendasDasLojasToolStripMenuItem.Name = "CalendárioDeVendasDasLojasToolStripMenuItem"
        Me.CalendárioDeVendasDasLojasToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.CalendárioDeVendasDasLojasToolStripMenuItem.Text = "Registro de Créditos Futuros"
        '
        'CadastroDeFormaDePagamentoToolStripMenuItem
        '
        Me.CadastroDeFormaDePagamentoToolStripMenuItem.Name = "CadastroDeFormaDePagamentoToolStripMenuItem"
        Me.CadastroDeFormaDePagamentoToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.CadastroDeFormaDePagamentoToolStripMenuItem.Text = "Cadastro de Forma de Pagamento"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(315, 6)
        '
        'FechamentoDeCaixaToolStripMenuItem
        '
        Me.FechamentoDeCaixaToolStripMenuItem.Name = "FechamentoDeCaixaToolStripMenuItem"
        Me.FechamentoDeCaixaToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.FechamentoDeCaixaToolStripMenuItem.Text = "&Fechamento de Caixa"
        '
        'LançamentoDeDespesasToolStripMenuItem
        '
        Me.LançamentoDeDespesasToolStripMenuItem.Name = "LançamentoDeDespesasToolStripMenuItem"
        Me.LançamentoDeDespesasToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.LançamentoDeDespesasToolStripMenuItem.Text = "&Lançamento de Despesas"
        '
        'FolhaCaixaToolStripMenuItem
        '
        Me.FolhaCaixaToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.FolhaCaixaToolStripMenuItem.Name = "FolhaCaixaToolStripMenuItem"
        Me.FolhaCaixaToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.FolhaCaixaToolStripMenuItem.Text = "Folha Caixa"
        '
        'CorrecaoDeCaixaToolStripMenuItem
        '
        Me.CorrecaoDeCaixaToolStripMenuItem.Name = "CorrecaoDeCaixaToolStripMenuItem"
        Me.CorrecaoDeCaixaToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.CorrecaoDeCaixaToolStripMenuItem.Text = "Correção de Caixa"
        '
        'EstoqueToolStripMenuItem
        '
        Me.EstoqueToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GruposToolStripMenuItem, Me.ProdutosToolStripMenuItem, Me.AtualizaçãoDeEstoqueToolStripMenuItem, Me.ReajusteDePreçosToolStripMenuItem, Me.TransferenciaDeProdutosToolStripMenuItem, Me.ProdutosComEstoqueEmFaltaToolStripMenuItem, Me.MapaDePosicaoDeEstoqueToolStripMenuItem, Me.TabelaNToolStripMenuItem, Me.MovimentaçãoAvulsaDeProdutosToolStripMenuItem})
        Me.EstoqueToolStripMenuItem.Name = "EstoqueToolStripMenuItem"
        Me.EstoqueToolStripMenuItem.Size = New System.Drawing.Size(77, 23)
        Me.EstoqueToolStripMenuItem.Text = "&Estoque"
        '
        'GruposToolStripMenuItem
        '
        Me.GruposToolStripMenuItem.Name = "GruposToolStripMenuItem"
        Me.GruposToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.GruposToolStripMenuItem.Text = "Grupos"
        '
        'ProdutosToolStripMenuItem
        '
        Me.ProdutosToolStripMenuItem.Name = "ProdutosToolStripMenuItem"
        Me.ProdutosToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.ProdutosToolStripMenuItem.Text = "&Produtos"
        '
        'AtualizaçãoDeEstoqueToolStripMenuItem
        '
        Me.AtualizaçãoDeEstoqueToolStripMenuItem.Name = "AtualizaçãoDeEstoqueToolStripMenuItem"
        Me.AtualizaçãoDeEstoqueToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.AtualizaçãoDeEstoqueToolStripMenuItem.Text = "&Atualização de Estoque"
        '
        'ReajusteDePreçosToolStripMenuItem
        '
        Me.ReajusteDePreçosToolStripMenuItem.Name = "ReajusteDePreçosToolStripMenuItem"
        Me.ReajusteDePreçosToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.ReajusteDePreçosToolStripMenuItem.Text = "&Reajuste de Preços"
        '
        'TransferenciaDeProdutosToolStripMenuItem
        '
        Me.TransferenciaDeProdutosToolStripMenuItem.Name = "TransferenciaDeProdutosToolStripMenuItem"
        Me.TransferenciaDeProdutosToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.TransferenciaDeProdutosToolStripMenuItem.Text = "Transferencia de Produtos"
        '
        'ProdutosComEstoqueEmFaltaToolStripMenuItem
        '
        Me.ProdutosComEstoqueEmFaltaToolStripMenuItem.ForeColor = System.Drawing.Color.SeaGreen
        Me.ProdutosComEstoqueEmFaltaToolStripMenuItem.Name = "ProdutosComEstoqueEmFaltaToolStripMenuItem"
        Me.ProdutosComEstoqueEmFaltaToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.ProdutosComEstoqueEmFaltaToolStripMenuItem.Text = "Produtos com &Estoque em Falta"
        '
        'MapaDePosicaoDeEstoqueToolStripMenuItem
        '
        Me.MapaDePosicaoDeEstoqueToolStripMenuItem.Name = "MapaDePosicaoDeEstoqueToolStripMenuItem"
        Me.MapaDePosicaoDeEstoqueToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.MapaDePosicaoDeEstoqueToolStripMenuItem.Text = "Mapa de Posição de Estoque"
        '
        'TabelaNToolStripMenuItem
        '
        Me.TabelaNToolStripMenuItem.Name = "TabelaNToolStripMenuItem"
        Me.TabelaNToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.TabelaNToolStripMenuItem.Text = "&Tabela NCM"
        '
        'MovimentaçãoAvulsaDeProdutosToolStripMenuItem
        '
        Me.MovimentaçãoAvulsaDeProdutosToolStripMenuItem.Name = "MovimentaçãoAvulsaDeProdutosToolStripMenuItem"
        Me.MovimentaçãoAvulsaDeProdutosToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.MovimentaçãoAvulsaDeProdutosToolStripMenuItem.Text = "Movimentação &Avulsa de Produtos"
        '
        'SobreToolStripMenuItem
        '
        Me.SobreToolStripMenuItem.Name = "SobreToolStripMenuItem"
        Me.SobreToolStripMenuItem.Size = New System.Drawing.Size(62, 23)
        Me.SobreToolStripMenuItem.Text = "S&obre"
        '
        'VendasToolStripMenuItem
        '
        Me.VendasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PedidoToolStripMenuItem, Me.CupomFiscalToolStripMenuItem, Me.ToolStripSeparator8, Me.EnviarArquivosFiscaisToolStripMenuItem, Me.CancelamentoDeNFeToolStripMenuItem, Me.ToolStripSeparator7, Me.DebloquearPedidoOrçamentoToolStripMenuItem})
        Me.VendasToolStripMenuItem.Name = "VendasToolStripMenuItem"
        Me.VendasToolStripMenuItem.Size = New System.Drawing.Size(72, 23)
        Me.VendasToolStripMenuItem.Text = "&Vendas"
        '
        'PedidoToolStripMenuItem
        '
        Me.PedidoToolStripMenuItem.Name = "PedidoToolStripMenuItem"
        Me.PedidoToolStripMenuItem.Size = New System.Drawing.Size(338, 24)
        Me.PedidoToolStripMenuItem.Text = "&Pedido"
        '
        'CupomFiscalToolStripMenuItem
        '
        Me.CupomFiscalToolStripMenuItem.Name = "CupomFiscalToolStripMenuItem"
        Me.CupomFiscalToolStripMenuItem.Size = New System.Drawing.Size(338, 24)
        Me.CupomFiscalToolStripMenuItem.Text = "&Cupom Fiscal"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(335, 6)
        '
        'EnviarArquivosFiscaisToolStripMenuItem
        '
        Me.EnviarArquivosFiscaisToolStripMenuItem.Name = "EnviarArquivosFiscaisToolStripMenuItem"
        Me.EnviarArquivosFiscaisToolStripMenuItem.Size = New System.Drawing.Size(338, 24)
        Me.EnviarArquivosFiscaisToolStripMenuItem.Text = "&Enviar Arquivos Fiscais"
        '
        'CancelamentoDeNFeToolStripMenuItem
        '
        Me.CancelamentoDeNFeToolStripMenuItem.Name = "CancelamentoDeNFeToolStripMenuItem"
        Me.CancelamentoDeNFeToolStripMenuItem.Size = New System.Drawing.Size(338, 24)
        Me.CancelamentoDeNFeToolStripMenuItem.Text = "Cancelamento de &Numeração de NFe"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(335, 6)
        '
        'DebloquearPedidoOrçamentoToolStripMenuItem
        '
        Me.DebloquearPedidoOrçamentoToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.DebloquearPedidoOrçamentoToolStripMenuItem.Name = "DebloquearPedidoOrçamentoToolStripMenuItem"
        Me.DebloquearPedidoOrçamentoToolStripMenuItem.Size = New System.Drawing.Size(338, 24)
        Me.DebloquearPedidoOrçamentoToolStripMenuItem.Text = "&Debloquear Pedido/Orçamento"
        '
        'UtilitáriosToolStripMenuItem
        '
        Me.UtilitáriosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UsuáriosToolStripMenuItem, Me.AlteraçãoDeSenhaToolStripMenuItem, Me.TrocaDeUsuarioToolStripMenuItem, Me.ToolStripSeparator9, Me.BackUpToolStripMenuItem, Me.BackUpLocalToolStripMenuItem, Me.SuporteToolStripMenuItem, Me.AjudaToolStripMenuItem, Me.RegistroDoSistemaToolStripMenuItem, Me.ComandosExternosToolStripMenuItem, Me.AtivaçãoDeSoftWareToolStripMenuItem, Me.CompactaçãoDoBancoToolStripMenuItem, Me.ToolStripSeparator10, Me.AcertoDeEstoqueToolStripMenuItem, Me.TransformarPedidoEmOrçamentoToolStripMenuItem, Me.HistóricoDeExclusõesAlteraçõesToolStripMenuItem})
        Me.UtilitáriosToolStripMenuItem.Name = "UtilitáriosToolStripMenuItem"
        Me.UtilitáriosToolStripMenuItem.Size = New System.Drawing.Size(88, 23)
        Me.UtilitáriosToolStripMenuItem.Text = "&Utilitários"
        '
        'UsuáriosToolStripMenuItem
        '
        Me.UsuáriosToolStripMenuItem.Name = "UsuáriosToolStripMenuItem"
        Me.UsuáriosToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.UsuáriosToolStripMenuItem.Text = "&Usuários"
        '
        'AlteraçãoDeSenhaToolStripMenuItem
        '
        Me.AlteraçãoDeSenhaToolStripMenuItem.Name = "AlteraçãoDeSenhaToolStripMenuItem"
        Me.AlteraçãoDeSenhaToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.AlteraçãoDeSenhaToolStripMenuItem.Text = "Alteração de Senha"
        '
        'TrocaDeUsuarioToolStripMenuItem
        '
        Me.TrocaDeUsuarioToolStripMenuItem.Name = "TrocaDeUsuarioToolStripMenuItem"
        Me.TrocaDeUsuarioToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.TrocaDeUsuarioToolStripMenuItem.Text = "Troca de Usuario"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(315, 6)
        '
        'BackUpToolStripMenuItem
        '
        Me.BackUpToolStripMenuItem.Name = "BackUpToolStripMenuItem"
        Me.BackUpToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.BackUpToolStripMenuItem.Text = "&BackUp"
        '
        'BackUpLocalToolStripMenuItem
        '
        Me.BackUpLocalToolStripMenuItem.Name = "BackUpLocalToolStripMenuItem"
        Me.BackUpLocalToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.BackUpLocalToolStripMenuItem.Text = "BackUp Local"
        '
        'SuporteToolStripMenuItem
        '
        Me.SuporteToolStripMenuItem.Name = "SuporteToolStripMenuItem"
        Me.SuporteToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.SuporteToolStripMenuItem.Text = "&Suporte"
        '
        'AjudaToolStripMenuItem
        '
        Me.AjudaToolStripMenuItem.Name = "AjudaToolStripMenuItem"
        Me.AjudaToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.AjudaToolStripMenuItem.Text = "&Ajuda"
        '
        'RegistroDoSistemaToolStripMenuItem
        '
        Me.RegistroDoSistemaToolStripMenuItem.Name = "RegistroDoSistemaToolStripMenuItem"
        Me.RegistroDoSistemaToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.RegistroDoSistemaToolStripMenuItem.Text = "&Registro do Sistema"
        '
        'ComandosExternosToolStripMenuItem
        '
        Me.ComandosExternosToolStripMenuItem.Name = "ComandosExternosToolStripMenuItem"
        Me.ComandosExternosToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.ComandosExternosToolStripMenuItem.Text = "&Comandos Externos"
        '
        'AtivaçãoDeSoftWareToolStripMenuItem
        '
        Me.AtivaçãoDeSoftWareToolStripMenuItem.Name = "AtivaçãoDeSoftWareToolStripMenuItem"
        Me.AtivaçãoDeSoftWareToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.AtivaçãoDeSoftWareToolStripMenuItem.Text = "Ativação de Software"
        '
        'CompactaçãoDoBancoToolStripMenuItem
        '
        Me.CompactaçãoDoBancoToolStripMenuItem.Name = "CompactaçãoDoBancoToolStripMenuItem"
        Me.CompactaçãoDoBancoToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.CompactaçãoDoBancoToolStripMenuItem.Text = "Compactação do Banco"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(315, 6)
        '
        'AcertoDeEstoqueToolStripMenuItem
        '
        Me.AcertoDeEstoqueToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.AcertoDeEstoqueToolStripMenuItem.Name = "AcertoDeEstoqueToolStripMenuItem"
        Me.AcertoDeEstoqueToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.AcertoDeEstoqueToolStripMenuItem.Text = "Acerto de Estoque"
        '
        'TransformarPedidoEmOrçamentoToolStripMenuItem
        '
        Me.TransformarPedidoEmOrçamentoToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.TransformarPedidoEmOrçamentoToolStripMenuItem.Name = "TransformarPedidoEmOrçamentoToolStripMenuItem"
        Me.TransformarPedidoEmOrçamentoToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.TransformarPedidoEmOrçamentoToolStripMenuItem.Text = "Trocar de Pedido para &Orçamento"
        '
        'HistóricoDeExclusõesAlteraçõesToolStripMenuItem
        '
        Me.HistóricoDeExclusõesAlteraçõesToolStripMenuItem.ForeColor = System.Drawing.Color.Green
        Me.HistóricoDeExclusõesAlteraçõesToolStripMenuItem.Name = "HistóricoDeExclusõesAlteraçõesToolStripMenuItem"
        Me.HistóricoDeExclusõesAlteraçõesToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.HistóricoDeExclusõesAlteraçõesToolStripMenuItem.Text = "&Histórico de Exclusões/Alterações"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(48, 23)
        Me.SairToolStripMenuItem.Text = "&Sair"
        '
        'PicNFe
        '
        Me.PicNFe.BackColor = System.Drawing.Color.Transparent
        Me.PicNFe.Image = My.Resources.Resources.nfe
        Me.PicNFe.Location = New System.Drawing.Point(476, 27)
        Me.PicNFe.Name = "PicNFe"
        Me.PicNFe.Size = New System.Drawing.Size(55, 45)
        Me.PicNFe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicNFe.TabIndex = 45
        Me.PicNFe.TabStop = False
        Me.PicNFe.Visible = False
        '
        'PicSuporte
        '
        Me.PicSuporte.BackColor = System.Drawing.Color.Transparent
        Me.PicSuporte.Image = My.Resources.Resources.Network_2_icon
        Me.PicSuporte.Location = New System.Drawing.Point(415, 27)
        Me.PicSuporte.Name = "PicSuporte"
        Me.PicSuporte.Size = New System.Drawing.Size(55, 45)
        Me.PicSuporte.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSuporte.TabIndex = 43
        Me.PicSuporte.TabStop = False
        '
        'PicFechamento
        '
        Me.PicFechamento.BackColor = System.Drawing.Color.Transparent
        Me.PicFechamento.Image = My.Resources.Resources.CartaoCred
        Me.PicFechamento.Location = New System.Drawing.Point(354, 27)
        Me.PicFechamento.Name = "PicFechamento"
        Me.PicFechamento.Size = New System.Drawing.Size(55, 45)
        Me.PicFechamento.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFechamento.TabIndex = 42
        Me.PicFechamento.TabStop = False
        '
        'PicCliente
        '
        Me.PicCliente.BackColor = System.Drawing.Color.Transparent
        Me.PicCliente.Image = My.Resources.Resources.Office_Client_Male_Dark_icon
        Me.PicCliente.Location = New System.Drawing.Point(293, 27)
        Me.PicCliente.Name = "PicCliente"
        Me.PicCliente.Size = New System.Drawing.Size(55, 45)
        Me.PicCliente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCliente.TabIndex = 41
        Me.PicCliente.TabStop = False
        '
        'PicFuncionario
        '
        Me.PicFuncionario.BackColor = System.Drawing.Color.Transparent
        Me.PicFuncionario.Image = My.Resources.Resources.folder_users_icon
        Me.PicFuncionario.Location = New System.Drawing.Point(232, 27)
        Me.PicFuncionario.Name = "PicFuncionario"
        Me.PicFuncionario.Size = New System.Drawing.Size(55, 45)
        Me.PicFuncionario.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFuncionario.TabIndex = 40
        Me.PicFuncionario.TabStop = False
        '
        'PicFolha
        '
        Me.PicFolha.BackColor = System.Drawing.Color.Transparent
        Me.PicFolha.Image = My.Resources.Resources.calc_icon
        Me.PicFolha.Location = New System.Drawing.Point(171, 27)
        Me.PicFolha.Name = "PicFolha"
        Me.PicFolha.Size = New System.Drawing.Size(55, 45)
        Me.PicFolha.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFolha.TabIndex = 39
        Me.PicFolha.TabStop = False
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(0, 27)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(165, 45)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 2
        Me.PicLogo.TabStop = False
        '
        'Pessoal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(942, 703)
        Me.Controls.Add(Me.PicNFe)
        Me.Controls.Add(Me.lblLegenda)
        Me.Controls.Add(Me.PicSuporte)
        Me.Controls.Add(Me.PicFechamento)
        Me.Controls.Add(Me.PicCliente)
        Me.Controls.Add(Me.PicFuncionario)
        Me.Controls.Add(Me.PicFolha)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Pessoal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema Administrativo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgv3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvPagar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvReceber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PicNFe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSuporte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFechamento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFuncionario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFolha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ContasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilitáriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents UsuáriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuporteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContasAReceberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContasAPagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SobreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents AjudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgv3 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvPagar As System.Windows.Forms.DataGridView
    Friend WithEvents ComandosExternosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstatisticasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FechamentoDeCaixaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CadastroDeFormaDePagamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackUpLocalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrocaDeUsuarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlteraçãoDeSenhaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendárioDeVendasDasLojasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PessoalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValeTransporteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuncionáriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FornecedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PedidoDeCompraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrevisãoDeComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstoqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GruposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AtualizaçãoDeEstoqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReajusteDePreçosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntregasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgramaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaConfirmaçãoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GerarArquivoDeProgramaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColetarArquivoDeProgramaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapaDeComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BancosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VendasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PedidoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CupomFiscalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferenciaDeProdutosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcertoDeEstoqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents dgvReceber As System.Windows.Forms.DataGridView
    Friend WithEvents AtivaçãoDeSoftWareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompactaçãoDoBancoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GerarCréditosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolhaDePgtoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatórioDeEntregasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LançamentoDeDespesasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolhaCaixaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarArquivosFiscaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebloquearPedidoOrçamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PicFolha As System.Windows.Forms.PictureBox
    Friend WithEvents PicFuncionario As System.Windows.Forms.PictureBox
    Friend WithEvents PicCliente As System.Windows.Forms.PictureBox
    Friend WithEvents PicFechamento As System.Windows.Forms.PictureBox
    Friend WithEvents PicSuporte As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegenda As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents TransformarPedidoEmOrçamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProdutosComEstoqueEmFaltaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistóricoDeExclusõesAlteraçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
