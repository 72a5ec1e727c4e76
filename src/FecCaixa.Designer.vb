<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FecCaixa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FecCaixa))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpIni = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgv6 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnCredito = New System.Windows.Forms.Button()
        Me.dgv7 = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgv8 = New System.Windows.Forms.DataGridView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.dgvECFSAT = New System.Windows.Forms.DataGridView()
        Me.lblTotCx = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgv2 = New System.Windows.Forms.DataGridView()
        Me.btnRelatorio = New System.Windows.Forms.Button()
        Me.btnIncVal = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgv5 = New System.Windows.Forms.DataGridView()
        Me.dtpData2 = New System.Windows.Forms.DateTimePicker()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblTotVendedor = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgv4 = New System.Windows.Forms.DataGridView()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.dgv10 = New System.Windows.Forms.DataGridView()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnLFCaixa = New System.Windows.Forms.Button()
        Me.chkRel = New System.Windows.Forms.CheckBox()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgv6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgv7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgv8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgvECFSAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgv5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgv4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.dgv10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dt. Inicial:"
        '
        'dtpIni
        '
        Me.dtpIni.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpIni.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpIni.Location = New System.Drawing.Point(89, 11)
        Me.dtpIni.Name = "dtpIni"
        Me.dtpIni.Size = New System.Drawing.Size(133, 26)
        Me.dtpIni.TabIndex = 53
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.lblTotCx)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dgv2)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(468, 476)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fechamento"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(9, 19)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(453, 258)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgv)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(445, 231)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Caixa"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(3, 3)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(439, 225)
        Me.dgv.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgv6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(445, 231)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalhado"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgv6
        '
        Me.dgv6.AllowUserToAddRows = False
        Me.dgv6.AllowUserToDeleteRows = False
        Me.dgv6.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv6.Location = New System.Drawing.Point(3, 3)
        Me.dgv6.Name = "dgv6"
        Me.dgv6.ReadOnly = True
        Me.dgv6.RowHeadersVisible = False
        Me.dgv6.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv6.Size = New System.Drawing.Size(439, 225)
        Me.dgv6.TabIndex = 3
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnCredito)
        Me.TabPage3.Controls.Add(Me.dgv7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(445, 231)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Resumo Forma"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnCredito
        '
        Me.btnCredito.BackColor = System.Drawing.Color.MintCream
        Me.btnCredito.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCredito.Location = New System.Drawing.Point(333, 164)
        Me.btnCredito.Name = "btnCredito"
        Me.btnCredito.Size = New System.Drawing.Size(109, 43)
        Me.btnCredito.TabIndex = 60
        Me.btnCredito.Text = "&Gerar Créditos"
        Me.btnCredito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCredito.UseVisualStyleBackColor = False
        '
        'dgv7
        '
        Me.dgv7.AllowUserToAddRows = False
        Me.dgv7.AllowUserToDeleteRows = False
        Me.dgv7.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv7.Location = New System.Drawing.Point(3, 3)
        Me.dgv7.Name = "dgv7"
        Me.dgv7.ReadOnly = True
        Me.dgv7.RowHeadersVisible = False
        Me.dgv7.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv7.Size = New System.Drawing.Size(317, 204)
        Me.dgv7.TabIndex = 4
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label6)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Controls.Add(Me.Label2)
        Me.TabPage5.Controls.Add(Me.dgv8)
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(445, 231)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "Custo&Venda"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(157, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 23)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "0.00"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 14)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "(Vl. Vendas - Vl. Custo) ="
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label4.Location = New System.Drawing.Point(246, 199)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 23)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "0.00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(237, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "(Vl. Vendas - (Vl. Custos + Descontos)) ="
        '
        'dgv8
        '
        Me.dgv8.AllowUserToAddRows = False
        Me.dgv8.AllowUserToDeleteRows = False
        Me.dgv8.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv8.Location = New System.Drawing.Point(3, 3)
        Me.dgv8.Name = "dgv8"
        Me.dgv8.ReadOnly = True
        Me.dgv8.RowHeadersVisible = False
        Me.dgv8.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv8.Size = New System.Drawing.Size(439, 164)
        Me.dgv8.TabIndex = 5
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.dgvECFSAT)
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(445, 231)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "ECF/SAT"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'dgvECFSAT
        '
        Me.dgvECFSAT.AllowUserToAddRows = False
        Me.dgvECFSAT.AllowUserToDeleteRows = False
        Me.dgvECFSAT.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvECFSAT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvECFSAT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvECFSAT.Location = New System.Drawing.Point(4, 4)
        Me.dgvECFSAT.Name = "dgvECFSAT"
        Me.dgvECFSAT.ReadOnly = True
        Me.dgvECFSAT.RowHeadersVisible = False
        Me.dgvECFSAT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvECFSAT.Size = New System.Drawing.Size(317, 224)
        Me.dgvECFSAT.TabIndex = 5
        '
        'lblTotCx
        '
        Me.lblTotCx.AutoSize = True
        Me.lblTotCx.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotCx.ForeColor = System.Drawing.Color.Maroon
        Me.lblTotCx.Location = New System.Drawing.Point(114, 280)
        Me.lblTotCx.Name = "lblTotCx"
        Me.lblTotCx.Size = New System.Drawing.Size(46, 23)
        Me.lblTotCx.TabIndex = 7
        Me.lblTotCx.Text = "0.00"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 287)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 14)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Total no Periodo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(6, 315)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "VALES REALIZADOS (Dinheiro)"
        '
        'dgv2
        '
        Me.dgv2.AllowUserToAddRows = False
        Me.dgv2.AllowUserToDeleteRows = False
        Me.dgv2.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv2.ColumnHeadersVisible = False
        Me.dgv2.Location = New System.Drawing.Point(6, 335)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.ReadOnly = True
        Me.dgv2.RowHeadersVisible = False
        Me.dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv2.Size = New System.Drawing.Size(456, 135)
        Me.dgv2.TabIndex = 2
        '
        'btnRelatorio
        '
        Me.btnRelatorio.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnRelatorio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRelatorio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRelatorio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRelatorio.Location = New System.Drawing.Point(729, 607)
        Me.btnRelatorio.Name = "btnRelatorio"
        Me.btnRelatorio.Size = New System.Drawing.Size(85, 55)
        Me.btnRelatorio.TabIndex = 10
        Me.btnRelatorio.Text = "&Relatório"
        Me.btnRelatorio.UseVisualStyleBackColor = True
        '
        'btnIncVal
        '
        Me.btnIncVal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIncVal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIncVal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIncVal.Location = New System.Drawing.Point(580, 445)
        Me.btnIncVal.Name = "btnIncVal"
        Me.btnIncVal.Size = New System.Drawing.Size(85, 55)
        Me.btnIncVal.TabIndex = 9
        Me.btnIncVal.Text = "Incluir Forma de Pgto"
        Me.btnIncVal.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgv5)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(15, 529)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(674, 154)
        Me.GroupBox4.TabIndex = 58
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Outros Lançamentos"
        '
        'dgv5
        '
        Me.dgv5.AllowUserToAddRows = False
        Me.dgv5.AllowUserToDeleteRows = False
        Me.dgv5.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv5.Location = New System.Drawing.Point(3, 17)
        Me.dgv5.Name = "dgv5"
        Me.dgv5.ReadOnly = True
        Me.dgv5.RowHeadersVisible = False
        Me.dgv5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv5.Size = New System.Drawing.Size(668, 134)
        Me.dgv5.TabIndex = 3
        '
        'dtpData2
        '
        Me.dtpData2.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData2.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData2.Location = New System.Drawing.Point(246, 11)
        Me.dtpData2.Name = "dtpData2"
        Me.dtpData2.Size = New System.Drawing.Size(133, 26)
        Me.dtpData2.TabIndex = 60
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(489, 46)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(355, 393)
        Me.TabControl2.TabIndex = 61
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lblTotVendedor)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.dgv4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(347, 366)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Vendas"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'lblTotVendedor
        '
        Me.lblTotVendedor.AutoSize = True
        Me.lblTotVendedor.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotVendedor.ForeColor = System.Drawing.Color.Maroon
        Me.lblTotVendedor.Location = New System.Drawing.Point(152, 333)
        Me.lblTotVendedor.Name = "lblTotVendedor"
        Me.lblTotVendedor.Size = New System.Drawing.Size(44, 19)
        Me.lblTotVendedor.TabIndex = 66
        Me.lblTotVendedor.Text = "0.00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 339)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 15)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "Soma dos Vendedores:"
        '
        'dgv4
        '
        Me.dgv4.AllowUserToAddRows = False
        Me.dgv4.AllowUserToDeleteRows = False
        Me.dgv4.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv4.Location = New System.Drawing.Point(3, 6)
        Me.dgv4.Name = "dgv4"
        Me.dgv4.ReadOnly = True
        Me.dgv4.RowHeadersVisible = False
        Me.dgv4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv4.Size = New System.Drawing.Size(341, 324)
        Me.dgv4.TabIndex = 4
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.dgv10)
        Me.TabPage8.Location = New System.Drawing.Point(4, 23)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(347, 366)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "Vales"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'dgv10
        '
        Me.dgv10.AllowUserToAddRows = False
        Me.dgv10.AllowUserToDeleteRows = False
        Me.dgv10.BackgroundColor = System.Drawing.Color.Beige
        Me.dgv10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv10.Location = New System.Drawing.Point(0, 0)
        Me.dgv10.Name = "dgv10"
        Me.dgv10.ReadOnly = True
        Me.dgv10.RowHeadersVisible = False
        Me.dgv10.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv10.Size = New System.Drawing.Size(347, 366)
        Me.dgv10.TabIndex = 4
        '
        'btnSair
        '
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSair.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(762, 445)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(85, 55)
        Me.btnSair.TabIndex = 59
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnLFCaixa
        '
        Me.btnLFCaixa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLFCaixa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLFCaixa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLFCaixa.Location = New System.Drawing.Point(489, 445)
        Me.btnLFCaixa.Name = "btnLFCaixa"
        Me.btnLFCaixa.Size = New System.Drawing.Size(85, 55)
        Me.btnLFCaixa.TabIndex = 62
        Me.btnLFCaixa.Text = "Lançar Fechamento"
        Me.btnLFCaixa.UseVisualStyleBackColor = True
        '
        'chkRel
        '
        Me.chkRel.AutoSize = True
        Me.chkRel.Location = New System.Drawing.Point(701, 555)
        Me.chkRel.Name = "chkRel"
        Me.chkRel.Size = New System.Drawing.Size(146, 17)
        Me.chkRel.TabIndex = 63
        Me.chkRel.Text = "Relatório sem Detalhado "
        Me.chkRel.UseVisualStyleBackColor = True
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
        'FecCaixa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(862, 694)
        Me.Controls.Add(Me.chkRel)
        Me.Controls.Add(Me.btnLFCaixa)
        Me.Controls.Add(Me.btnRelatorio)
        Me.Controls.Add(Me.btnIncVal)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.dtpData2)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dtpIni)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FecCaixa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fechamento de Caixa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgv6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgv7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.dgv8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.dgvECFSAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgv5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.dgv4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.dgv10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv5 As System.Windows.Forms.DataGridView
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents lblTotCx As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgv6 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgv7 As System.Windows.Forms.DataGridView
    Friend WithEvents dtpData2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCredito As System.Windows.Forms.Button
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents dgv4 As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotVendedor As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnIncVal As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents dgv10 As System.Windows.Forms.DataGridView
    Friend WithEvents btnRelatorio As System.Windows.Forms.Button
    Friend WithEvents btnLFCaixa As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgv8 As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkRel As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents dgvECFSAT As System.Windows.Forms.DataGridView
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
End Class
