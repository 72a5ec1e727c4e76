<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ferias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ferias))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.lblRegistro = New System.Windows.Forms.Label()
        Me.lblCargo = New System.Windows.Forms.Label()
        Me.lblSexo = New System.Windows.Forms.Label()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtpADat2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpADat1 = New System.Windows.Forms.DateTimePicker()
        Me.dtpGDat2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpGDat1 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.dtpDataRef = New System.Windows.Forms.DateTimePicker()
        Me.chkTipoFun = New System.Windows.Forms.CheckBox()
        Me.btnCalcular = New System.Windows.Forms.Button()
        Me.txtBase = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtDez = New System.Windows.Forms.TextBox()
        Me.txtNov = New System.Windows.Forms.TextBox()
        Me.txtOut = New System.Windows.Forms.TextBox()
        Me.txtSet = New System.Windows.Forms.TextBox()
        Me.txtAgo = New System.Windows.Forms.TextBox()
        Me.txtJul = New System.Windows.Forms.TextBox()
        Me.txtJun = New System.Windows.Forms.TextBox()
        Me.txtMai = New System.Windows.Forms.TextBox()
        Me.txtAbr = New System.Windows.Forms.TextBox()
        Me.txtMar = New System.Windows.Forms.TextBox()
        Me.txtFev = New System.Windows.Forms.TextBox()
        Me.txtJan = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbl13Fer = New System.Windows.Forms.Label()
        Me.lblValCalc = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblTotDesc = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblVendas = New System.Windows.Forms.Label()
        Me.txtSalario = New System.Windows.Forms.TextBox()
        Me.txtComissao = New System.Windows.Forms.TextBox()
        Me.txtVale = New System.Windows.Forms.TextBox()
        Me.txtINSS = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblValor = New System.Windows.Forms.Label()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnFerias = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnAtualizar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblEmpresa)
        Me.GroupBox1.Controls.Add(Me.lblRegistro)
        Me.GroupBox1.Controls.Add(Me.lblCargo)
        Me.GroupBox1.Controls.Add(Me.lblSexo)
        Me.GroupBox1.Controls.Add(Me.lblNome)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(715, 137)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados do Funcionário"
        '
        'lblEmpresa
        '
        Me.lblEmpresa.AutoSize = True
        Me.lblEmpresa.ForeColor = System.Drawing.Color.Yellow
        Me.lblEmpresa.Location = New System.Drawing.Point(63, 98)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(48, 13)
        Me.lblEmpresa.TabIndex = 9
        Me.lblEmpresa.Text = "Empresa"
        '
        'lblRegistro
        '
        Me.lblRegistro.AutoSize = True
        Me.lblRegistro.ForeColor = System.Drawing.Color.Yellow
        Me.lblRegistro.Location = New System.Drawing.Point(609, 62)
        Me.lblRegistro.Name = "lblRegistro"
        Me.lblRegistro.Size = New System.Drawing.Size(47, 13)
        Me.lblRegistro.TabIndex = 8
        Me.lblRegistro.Text = "Registro"
        '
        'lblCargo
        '
        Me.lblCargo.AutoSize = True
        Me.lblCargo.ForeColor = System.Drawing.Color.Yellow
        Me.lblCargo.Location = New System.Drawing.Point(54, 62)
        Me.lblCargo.Name = "lblCargo"
        Me.lblCargo.Size = New System.Drawing.Size(36, 13)
        Me.lblCargo.TabIndex = 7
        Me.lblCargo.Text = "Cargo"
        '
        'lblSexo
        '
        Me.lblSexo.AutoSize = True
        Me.lblSexo.ForeColor = System.Drawing.Color.Yellow
        Me.lblSexo.Location = New System.Drawing.Point(640, 30)
        Me.lblSexo.Name = "lblSexo"
        Me.lblSexo.Size = New System.Drawing.Size(31, 13)
        Me.lblSexo.TabIndex = 6
        Me.lblSexo.Text = "Sexo"
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.ForeColor = System.Drawing.Color.Yellow
        Me.lblNome.Location = New System.Drawing.Point(50, 30)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(62, 13)
        Me.lblNome.TabIndex = 5
        Me.lblNome.Text = "Funcionario"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(532, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Dt. Registro:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(6, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Empresa:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(6, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Cargo:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(592, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Sexo:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(6, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dtpADat2)
        Me.GroupBox2.Controls.Add(Me.dtpADat1)
        Me.GroupBox2.Controls.Add(Me.dtpGDat2)
        Me.GroupBox2.Controls.Add(Me.dtpGDat1)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GroupBox2.Location = New System.Drawing.Point(12, 155)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(715, 107)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dados p/Pagamento"
        '
        'dtpADat2
        '
        Me.dtpADat2.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpADat2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpADat2.Location = New System.Drawing.Point(388, 69)
        Me.dtpADat2.Name = "dtpADat2"
        Me.dtpADat2.Size = New System.Drawing.Size(225, 20)
        Me.dtpADat2.TabIndex = 31
        '
        'dtpADat1
        '
        Me.dtpADat1.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpADat1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpADat1.Location = New System.Drawing.Point(138, 69)
        Me.dtpADat1.Name = "dtpADat1"
        Me.dtpADat1.Size = New System.Drawing.Size(225, 20)
        Me.dtpADat1.TabIndex = 30
        '
        'dtpGDat2
        '
        Me.dtpGDat2.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGDat2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGDat2.Location = New System.Drawing.Point(388, 33)
        Me.dtpGDat2.Name = "dtpGDat2"
        Me.dtpGDat2.Size = New System.Drawing.Size(225, 20)
        Me.dtpGDat2.TabIndex = 29
        '
        'dtpGDat1
        '
        Me.dtpGDat1.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGDat1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpGDat1.Location = New System.Drawing.Point(138, 33)
        Me.dtpGDat1.Name = "dtpGDat1"
        Me.dtpGDat1.Size = New System.Drawing.Size(225, 20)
        Me.dtpGDat1.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(6, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Periodo de Aquisição:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(6, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Periodo de Gozo:"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.dtpDataRef)
        Me.GroupBox3.Controls.Add(Me.chkTipoFun)
        Me.GroupBox3.Controls.Add(Me.btnCalcular)
        Me.GroupBox3.Controls.Add(Me.txtBase)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.lbl13Fer)
        Me.GroupBox3.Controls.Add(Me.lblValCalc)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.lblTotDesc)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.lblVendas)
        Me.GroupBox3.Controls.Add(Me.txtSalario)
        Me.GroupBox3.Controls.Add(Me.txtComissao)
        Me.GroupBox3.Controls.Add(Me.txtVale)
        Me.GroupBox3.Controls.Add(Me.txtINSS)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GroupBox3.Location = New System.Drawing.Point(12, 268)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(715, 317)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Descontos"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label29.Location = New System.Drawing.Point(204, 160)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(63, 13)
        Me.Label29.TabIndex = 104
        Me.Label29.Text = "Referencia:"
        '
        'dtpDataRef
        '
        Me.dtpDataRef.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataRef.Location = New System.Drawing.Point(273, 156)
        Me.dtpDataRef.Name = "dtpDataRef"
        Me.dtpDataRef.Size = New System.Drawing.Size(98, 21)
        Me.dtpDataRef.TabIndex = 103
        '
        'chkTipoFun
        '
        Me.chkTipoFun.AutoSize = True
        Me.chkTipoFun.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.chkTipoFun.Location = New System.Drawing.Point(388, 160)
        Me.chkTipoFun.Name = "chkTipoFun"
        Me.chkTipoFun.Size = New System.Drawing.Size(185, 17)
        Me.chkTipoFun.TabIndex = 102
        Me.chkTipoFun.Text = "Gerente/Sub-Gerente/Supervisor"
        Me.chkTipoFun.UseVisualStyleBackColor = True
        '
        'btnCalcular
        '
        Me.btnCalcular.BackColor = System.Drawing.Color.Transparent
        Me.btnCalcular.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCalcular.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcular.ForeColor = System.Drawing.Color.Black
        Me.btnCalcular.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalcular.Location = New System.Drawing.Point(583, 115)
        Me.btnCalcular.Name = "btnCalcular"
        Me.btnCalcular.Size = New System.Drawing.Size(120, 60)
        Me.btnCalcular.TabIndex = 101
        Me.btnCalcular.Text = "&Calcular"
        Me.btnCalcular.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCalcular.UseVisualStyleBackColor = False
        '
        'txtBase
        '
        Me.txtBase.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBase.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBase.Location = New System.Drawing.Point(571, 37)
        Me.txtBase.MaxLength = 4
        Me.txtBase.Name = "txtBase"
        Me.txtBase.Size = New System.Drawing.Size(52, 20)
        Me.txtBase.TabIndex = 36
        Me.txtBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(439, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Base de Calculo:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtDez)
        Me.GroupBox5.Controls.Add(Me.txtNov)
        Me.GroupBox5.Controls.Add(Me.txtOut)
        Me.GroupBox5.Controls.Add(Me.txtSet)
        Me.GroupBox5.Controls.Add(Me.txtAgo)
        Me.GroupBox5.Controls.Add(Me.txtJul)
        Me.GroupBox5.Controls.Add(Me.txtJun)
        Me.GroupBox5.Controls.Add(Me.txtMai)
        Me.GroupBox5.Controls.Add(Me.txtAbr)
        Me.GroupBox5.Controls.Add(Me.txtMar)
        Me.GroupBox5.Controls.Add(Me.txtFev)
        Me.GroupBox5.Controls.Add(Me.txtJan)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Location = New System.Drawing.Point(13, 179)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(696, 132)
        Me.GroupBox5.TabIndex = 34
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Vendas dos Últimos 12 Meses"
        '
        'txtDez
        '
        Me.txtDez.Location = New System.Drawing.Point(590, 98)
        Me.txtDez.Name = "txtDez"
        Me.txtDez.Size = New System.Drawing.Size(100, 21)
        Me.txtDez.TabIndex = 25
        Me.txtDez.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNov
        '
        Me.txtNov.Location = New System.Drawing.Point(590, 57)
        Me.txtNov.Name = "txtNov"
        Me.txtNov.Size = New System.Drawing.Size(100, 21)
        Me.txtNov.TabIndex = 24
        Me.txtNov.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOut
        '
        Me.txtOut.Location = New System.Drawing.Point(590, 16)
        Me.txtOut.Name = "txtOut"
        Me.txtOut.Size = New System.Drawing.Size(100, 21)
        Me.txtOut.TabIndex = 23
        Me.txtOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSet
        '
        Me.txtSet.Location = New System.Drawing.Point(409, 98)
        Me.txtSet.Name = "txtSet"
        Me.txtSet.Size = New System.Drawing.Size(100, 21)
        Me.txtSet.TabIndex = 22
        Me.txtSet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAgo
        '
        Me.txtAgo.Location = New System.Drawing.Point(409, 57)
        Me.txtAgo.Name = "txtAgo"
        Me.txtAgo.Size = New System.Drawing.Size(100, 21)
        Me.txtAgo.TabIndex = 21
        Me.txtAgo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtJul
        '
        Me.txtJul.Location = New System.Drawing.Point(409, 16)
        Me.txtJul.Name = "txtJul"
        Me.txtJul.Size = New System.Drawing.Size(100, 21)
        Me.txtJul.TabIndex = 20
        Me.txtJul.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtJun
        '
        Me.txtJun.Location = New System.Drawing.Point(228, 98)
        Me.txtJun.Name = "txtJun"
        Me.txtJun.Size = New System.Drawing.Size(100, 21)
        Me.txtJun.TabIndex = 19
        Me.txtJun.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMai
        '
        Me.txtMai.Location = New System.Drawing.Point(228, 57)
        Me.txtMai.Name = "txtMai"
        Me.txtMai.Size = New System.Drawing.Size(100, 21)
        Me.txtMai.TabIndex = 18
        Me.txtMai.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAbr
        '
        Me.txtAbr.Location = New System.Drawing.Point(228, 16)
        Me.txtAbr.Name = "txtAbr"
        Me.txtAbr.Size = New System.Drawing.Size(100, 21)
        Me.txtAbr.TabIndex = 17
        Me.txtAbr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMar
        '
        Me.txtMar.Location = New System.Drawing.Point(80, 98)
        Me.txtMar.Name = "txtMar"
        Me.txtMar.Size = New System.Drawing.Size(100, 21)
        Me.txtMar.TabIndex = 16
        Me.txtMar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFev
        '
        Me.txtFev.Location = New System.Drawing.Point(80, 57)
        Me.txtFev.Name = "txtFev"
        Me.txtFev.Size = New System.Drawing.Size(100, 21)
        Me.txtFev.TabIndex = 15
        Me.txtFev.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtJan
        '
        Me.txtJan.Location = New System.Drawing.Point(80, 16)
        Me.txtJan.Name = "txtJan"
        Me.txtJan.Size = New System.Drawing.Size(100, 21)
        Me.txtJan.TabIndex = 14
        Me.txtJan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label28.Location = New System.Drawing.Point(515, 101)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 13)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = "Dezembro:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label27.Location = New System.Drawing.Point(515, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 13)
        Me.Label27.TabIndex = 12
        Me.Label27.Text = "Novembro:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label26.Location = New System.Drawing.Point(515, 19)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 13)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "Outubro:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label25.Location = New System.Drawing.Point(343, 101)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(57, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Setembro:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label24.Location = New System.Drawing.Point(343, 60)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Agosto:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label23.Location = New System.Drawing.Point(343, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "Julho"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label22.Location = New System.Drawing.Point(186, 101)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "Junho:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label21.Location = New System.Drawing.Point(186, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(33, 13)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Maio:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label20.Location = New System.Drawing.Point(186, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(28, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Abril"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label19.Location = New System.Drawing.Point(6, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Março:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label18.Location = New System.Drawing.Point(6, 60)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Fevereiro:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label17.Location = New System.Drawing.Point(6, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Janeiro:"
        '
        'lbl13Fer
        '
        Me.lbl13Fer.AutoSize = True
        Me.lbl13Fer.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl13Fer.ForeColor = System.Drawing.Color.LightYellow
        Me.lbl13Fer.Location = New System.Drawing.Point(100, 158)
        Me.lbl13Fer.Name = "lbl13Fer"
        Me.lbl13Fer.Size = New System.Drawing.Size(36, 18)
        Me.lbl13Fer.TabIndex = 33
        Me.lbl13Fer.Text = "0,00"
        '
        'lblValCalc
        '
        Me.lblValCalc.AutoSize = True
        Me.lblValCalc.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValCalc.ForeColor = System.Drawing.Color.Yellow
        Me.lblValCalc.Location = New System.Drawing.Point(371, 114)
        Me.lblValCalc.Name = "lblValCalc"
        Me.lblValCalc.Size = New System.Drawing.Size(36, 18)
        Me.lblValCalc.TabIndex = 32
        Me.lblValCalc.Text = "0,00"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Maroon
        Me.Label16.Location = New System.Drawing.Point(312, 114)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 14)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "V. Calc.:"
        '
        'lblTotDesc
        '
        Me.lblTotDesc.AutoSize = True
        Me.lblTotDesc.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotDesc.ForeColor = System.Drawing.Color.Gold
        Me.lblTotDesc.Location = New System.Drawing.Point(100, 71)
        Me.lblTotDesc.Name = "lblTotDesc"
        Me.lblTotDesc.Size = New System.Drawing.Size(36, 18)
        Me.lblTotDesc.TabIndex = 30
        Me.lblTotDesc.Text = "0,00"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label15.Location = New System.Drawing.Point(6, 73)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Total Desconto:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label14.Location = New System.Drawing.Point(6, 161)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "1/3 Férias:"
        '
        'lblVendas
        '
        Me.lblVendas.AutoSize = True
        Me.lblVendas.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendas.ForeColor = System.Drawing.Color.Yellow
        Me.lblVendas.Location = New System.Drawing.Point(100, 115)
        Me.lblVendas.Name = "lblVendas"
        Me.lblVendas.Size = New System.Drawing.Size(32, 17)
        Me.lblVendas.TabIndex = 27
        Me.lblVendas.Text = "0,00"
        '
        'txtSalario
        '
        Me.txtSalario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalario.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalario.Location = New System.Drawing.Point(335, 71)
        Me.txtSalario.MaxLength = 10
        Me.txtSalario.Name = "txtSalario"
        Me.txtSalario.Size = New System.Drawing.Size(98, 20)
        Me.txtSalario.TabIndex = 26
        Me.txtSalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtComissao
        '
        Me.txtComissao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComissao.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComissao.Location = New System.Drawing.Point(252, 113)
        Me.txtComissao.MaxLength = 4
        Me.txtComissao.Name = "txtComissao"
        Me.txtComissao.Size = New System.Drawing.Size(40, 20)
        Me.txtComissao.TabIndex = 25
        Me.txtComissao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVale
        '
        Me.txtVale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVale.Location = New System.Drawing.Point(335, 33)
        Me.txtVale.MaxLength = 10
        Me.txtVale.Name = "txtVale"
        Me.txtVale.Size = New System.Drawing.Size(98, 20)
        Me.txtVale.TabIndex = 24
        Me.txtVale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtINSS
        '
        Me.txtINSS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtINSS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINSS.Location = New System.Drawing.Point(103, 33)
        Me.txtINSS.MaxLength = 10
        Me.txtINSS.Name = "txtINSS"
        Me.txtINSS.Size = New System.Drawing.Size(98, 20)
        Me.txtINSS.TabIndex = 23
        Me.txtINSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label13.Location = New System.Drawing.Point(189, 115)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Comissão:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(238, 73)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Salário"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label11.Location = New System.Drawing.Point(6, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Vendas"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(238, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Vale:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(6, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "INSS S/Férias"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.lblValor)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GroupBox4.Location = New System.Drawing.Point(12, 606)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(201, 74)
        Me.GroupBox4.TabIndex = 102
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Saldo a Receber"
        '
        'lblValor
        '
        Me.lblValor.AutoSize = True
        Me.lblValor.BackColor = System.Drawing.Color.Transparent
        Me.lblValor.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValor.ForeColor = System.Drawing.Color.Yellow
        Me.lblValor.Location = New System.Drawing.Point(36, 33)
        Me.lblValor.Name = "lblValor"
        Me.lblValor.Size = New System.Drawing.Size(59, 29)
        Me.lblValor.TabIndex = 0
        Me.lblValor.Text = "0.00"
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
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.Transparent
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSair.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.ForeColor = System.Drawing.Color.Black
        Me.btnSair.Image = My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(607, 608)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(120, 60)
        Me.btnSair.TabIndex = 101
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = False
        '
        'btnFerias
        '
        Me.btnFerias.BackColor = System.Drawing.Color.Transparent
        Me.btnFerias.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnFerias.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFerias.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFerias.ForeColor = System.Drawing.Color.Black
        Me.btnFerias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFerias.Location = New System.Drawing.Point(355, 606)
        Me.btnFerias.Name = "btnFerias"
        Me.btnFerias.Size = New System.Drawing.Size(120, 60)
        Me.btnFerias.TabIndex = 99
        Me.btnFerias.Text = "&Imprimir" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Comprovante"
        Me.btnFerias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFerias.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(219, 591)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(106, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 103
        Me.PictureBox1.TabStop = False
        '
        'btnAtualizar
        '
        Me.btnAtualizar.BackColor = System.Drawing.Color.Transparent
        Me.btnAtualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAtualizar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtualizar.ForeColor = System.Drawing.Color.Black
        Me.btnAtualizar.Image = My.Resources.Resources.arrow_refresh
        Me.btnAtualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAtualizar.Location = New System.Drawing.Point(481, 608)
        Me.btnAtualizar.Name = "btnAtualizar"
        Me.btnAtualizar.Size = New System.Drawing.Size(120, 60)
        Me.btnAtualizar.TabIndex = 100
        Me.btnAtualizar.Text = "&Atualizar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dados"
        Me.btnAtualizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAtualizar.UseVisualStyleBackColor = False
        '
        'Ferias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(739, 692)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnAtualizar)
        Me.Controls.Add(Me.btnFerias)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Ferias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Emissão de Férias"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnFerias As System.Windows.Forms.Button
    Friend WithEvents btnAtualizar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents lblEmpresa As System.Windows.Forms.Label
    Friend WithEvents lblRegistro As System.Windows.Forms.Label
    Friend WithEvents lblCargo As System.Windows.Forms.Label
    Friend WithEvents lblSexo As System.Windows.Forms.Label
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblValor As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents dtpADat2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpADat1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGDat2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGDat1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtINSS As System.Windows.Forms.TextBox
    Friend WithEvents txtSalario As System.Windows.Forms.TextBox
    Friend WithEvents txtComissao As System.Windows.Forms.TextBox
    Friend WithEvents txtVale As System.Windows.Forms.TextBox
    Friend WithEvents lblVendas As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents lblValCalc As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblTotDesc As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbl13Fer As System.Windows.Forms.Label
    Friend WithEvents txtBase As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtMai As System.Windows.Forms.TextBox
    Friend WithEvents txtAbr As System.Windows.Forms.TextBox
    Friend WithEvents txtMar As System.Windows.Forms.TextBox
    Friend WithEvents txtFev As System.Windows.Forms.TextBox
    Friend WithEvents txtJan As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDez As System.Windows.Forms.TextBox
    Friend WithEvents txtNov As System.Windows.Forms.TextBox
    Friend WithEvents txtOut As System.Windows.Forms.TextBox
    Friend WithEvents txtSet As System.Windows.Forms.TextBox
    Friend WithEvents txtAgo As System.Windows.Forms.TextBox
    Friend WithEvents txtJul As System.Windows.Forms.TextBox
    Friend WithEvents txtJun As System.Windows.Forms.TextBox
    Friend WithEvents btnCalcular As System.Windows.Forms.Button
    Friend WithEvents chkTipoFun As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDataRef As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
End Class
