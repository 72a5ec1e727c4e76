<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LerNFe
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
        Me.btnXML = New System.Windows.Forms.Button()
        Me.txtArquivo = New System.Windows.Forms.TextBox()
        Me.btnLer = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCNPJ = New System.Windows.Forms.TextBox()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFornecedor = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumNF = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbFornecedor = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvItens = New System.Windows.Forms.DataGridView()
        Me.cProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NCM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CEST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CFOP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uCOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qCom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vUnCom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ok = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnConfirmar = New System.Windows.Forms.Button()
        Me.btnValidar = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnXML
        '
        Me.btnXML.Image = Global.SYREVEL.My.Resources.Resources.magnifier
        Me.btnXML.Location = New System.Drawing.Point(15, 13)
        Me.btnXML.Name = "btnXML"
        Me.btnXML.Size = New System.Drawing.Size(36, 35)
        Me.btnXML.TabIndex = 0
        Me.btnXML.UseVisualStyleBackColor = True
        '
        'txtArquivo
        '
        Me.txtArquivo.Enabled = False
        Me.txtArquivo.Location = New System.Drawing.Point(57, 20)
        Me.txtArquivo.Name = "txtArquivo"
        Me.txtArquivo.Size = New System.Drawing.Size(785, 21)
        Me.txtArquivo.TabIndex = 1
        '
        'btnLer
        '
        Me.btnLer.BackgroundImage = Global.SYREVEL.My.Resources.Resources.mp3tag_icon
        Me.btnLer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLer.Location = New System.Drawing.Point(848, 12)
        Me.btnLer.Name = "btnLer"
        Me.btnLer.Size = New System.Drawing.Size(35, 35)
        Me.btnLer.TabIndex = 2
        Me.btnLer.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Image = Global.SYREVEL.My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSair.Location = New System.Drawing.Point(783, 54)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(100, 43)
        Me.btnSair.TabIndex = 3
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCNPJ)
        Me.GroupBox1.Controls.Add(Me.txtData)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtEndereco)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtFornecedor)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtNumNF)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(115, 113)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(557, 126)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados do Fornecedor (Nota)"
        '
        'txtCNPJ
        '
        Me.txtCNPJ.Enabled = False
        Me.txtCNPJ.Location = New System.Drawing.Point(448, 25)
        Me.txtCNPJ.Name = "txtCNPJ"
        Me.txtCNPJ.Size = New System.Drawing.Size(98, 21)
        Me.txtCNPJ.TabIndex = 15
        '
        'txtData
        '
        Me.txtData.Enabled = False
        Me.txtData.Location = New System.Drawing.Point(273, 25)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(109, 21)
        Me.txtData.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(406, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "CNPJ:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(229, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Data.."
        '
        'txtEndereco
        '
        Me.txtEndereco.Enabled = False
        Me.txtEndereco.Location = New System.Drawing.Point(74, 92)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(472, 21)
        Me.txtEndereco.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Endereço:"
        '
        'txtFornecedor
        '
        Me.txtFornecedor.Enabled = False
        Me.txtFornecedor.Location = New System.Drawing.Point(74, 60)
        Me.txtFornecedor.Name = "txtFornecedor"
        Me.txtFornecedor.Size = New System.Drawing.Size(472, 21)
        Me.txtFornecedor.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Fornecedor"
        '
        'txtNumNF
        '
        Me.txtNumNF.Enabled = False
        Me.txtNumNF.Location = New System.Drawing.Point(60, 25)
        Me.txtNumNF.Name = "txtNumNF"
        Me.txtNumNF.Size = New System.Drawing.Size(132, 21)
        Me.txtNumNF.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Num NF:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(9, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Associar a Entrada á.."
        '
        'cmbFornecedor
        '
        Me.cmbFornecedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFornecedor.FormattingEnabled = True
        Me.cmbFornecedor.Location = New System.Drawing.Point(129, 62)
        Me.cmbFornecedor.Name = "cmbFornecedor"
        Me.cmbFornecedor.Size = New System.Drawing.Size(321, 21)
        Me.cmbFornecedor.TabIndex = 6
        Me.cmbFornecedor.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvItens)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 245)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(871, 357)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dados dos Produtos"
        '
        'dgvItens
        '
        Me.dgvItens.AllowUserToAddRows = False
        Me.dgvItens.AllowUserToDeleteRows = False
        Me.dgvItens.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvItens.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvItens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItens.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cProd, Me.cEAN, Me.xProd, Me.NCM, Me.CEST, Me.CFOP, Me.uCOM, Me.qCom, Me.vUnCom, Me.vProd, Me.Ok})
        Me.dgvItens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvItens.Location = New System.Drawing.Point(3, 17)
        Me.dgvItens.Name = "dgvItens"
        Me.dgvItens.ReadOnly = True
        Me.dgvItens.RowHeadersVisible = False
        Me.dgvItens.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItens.Size = New System.Drawing.Size(865, 337)
        Me.dgvItens.TabIndex = 22
        '
        'cProd
        '
        Me.cProd.HeaderText = "Codigo"
        Me.cProd.MaxInputLength = 20
        Me.cProd.Name = "cProd"
        Me.cProd.ReadOnly = True
        Me.cProd.Width = 80
        '
        'cEAN
        '
        Me.cEAN.HeaderText = "EAN"
        Me.cEAN.MaxInputLength = 20
        Me.cEAN.Name = "cEAN"
        Me.cEAN.ReadOnly = True
        Me.cEAN.Width = 90
        '
        'xProd
        '
        Me.xProd.HeaderText = "Descricao"
        Me.xProd.MaxInputLength = 200
        Me.xProd.Name = "xProd"
        Me.xProd.ReadOnly = True
        Me.xProd.Width = 240
        '
        'NCM
        '
        Me.NCM.HeaderText = "NCM"
        Me.NCM.MaxInputLength = 10
        Me.NCM.Name = "NCM"
        Me.NCM.ReadOnly = True
        Me.NCM.Width = 60
        '
        'CEST
        '
        Me.CEST.HeaderText = "CEST"
        Me.CEST.MaxInputLength = 10
        Me.CEST.Name = "CEST"
        Me.CEST.ReadOnly = True
        Me.CEST.Width = 60
        '
        'CFOP
        '
        Me.CFOP.HeaderText = "CFOP"
        Me.CFOP.MaxInputLength = 4
        Me.CFOP.Name = "CFOP"
        Me.CFOP.ReadOnly = True
        Me.CFOP.Width = 40
        '
        'uCOM
        '
        Me.uCOM.HeaderText = "Und"
        Me.uCOM.MaxInputLength = 4
        Me.uCOM.Name = "uCOM"
        Me.uCOM.ReadOnly = True
        Me.uCOM.Width = 30
        '
        'qCom
        '
        Me.qCom.HeaderText = "Qtd"
        Me.qCom.MaxInputLength = 10
        Me.qCom.Name = "qCom"
        Me.qCom.ReadOnly = True
        Me.qCom.Width = 50
        '
        'vUnCom
        '
        Me.vUnCom.HeaderText = "VUnit"
        Me.vUnCom.MaxInputLength = 10
        Me.vUnCom.Name = "vUnCom"
        Me.vUnCom.ReadOnly = True
        Me.vUnCom.Width = 80
        '
        'vProd
        '
        Me.vProd.HeaderText = "Total"
        Me.vProd.MaxInputLength = 10
        Me.vProd.Name = "vProd"
        Me.vProd.ReadOnly = True
        Me.vProd.Width = 90
        '
        'Ok
        '
        Me.Ok.HeaderText = "Ok"
        Me.Ok.MaxInputLength = 1
        Me.Ok.Name = "Ok"
        Me.Ok.ReadOnly = True
        Me.Ok.Width = 30
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Enabled = False
        Me.btnConfirmar.Image = Global.SYREVEL.My.Resources.Resources.arrow_refresh
        Me.btnConfirmar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConfirmar.Location = New System.Drawing.Point(563, 54)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(100, 43)
        Me.btnConfirmar.TabIndex = 9
        Me.btnConfirmar.Text = "Atualizar Estoque"
        Me.btnConfirmar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConfirmar.UseVisualStyleBackColor = True
        '
        'btnValidar
        '
        Me.btnValidar.Enabled = False
        Me.btnValidar.Image = Global.SYREVEL.My.Resources.Resources.tick
        Me.btnValidar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnValidar.Location = New System.Drawing.Point(457, 54)
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.Size = New System.Drawing.Size(100, 43)
        Me.btnValidar.TabIndex = 10
        Me.btnValidar.Text = "Validar Itens"
        Me.btnValidar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnValidar.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.SYREVEL.My.Resources.Resources.nfe
        Me.PictureBox1.Location = New System.Drawing.Point(9, 113)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 126)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(680, 113)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 126)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Resultado da Atualização"
        '
        'btnImprimir
        '
        Me.btnImprimir.BackgroundImage = Global.SYREVEL.My.Resources.Resources.Impressora
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImprimir.Enabled = False
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImprimir.Location = New System.Drawing.Point(669, 54)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(100, 43)
        Me.btnImprimir.TabIndex = 13
        Me.btnImprimir.Text = "Imprimir Leitura"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'LerNFe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImage = Global.SYREVEL.My.Resources.Resources.rain_icon
        Me.ClientSize = New System.Drawing.Size(895, 619)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnValidar)
        Me.Controls.Add(Me.btnConfirmar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmbFornecedor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnLer)
        Me.Controls.Add(Me.txtArquivo)
        Me.Controls.Add(Me.btnXML)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LerNFe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ler Arquivos XML de Nota Fiscal de Entrada"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnXML As System.Windows.Forms.Button
    Friend WithEvents txtArquivo As System.Windows.Forms.TextBox
    Friend WithEvents btnLer As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbFornecedor As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnConfirmar As System.Windows.Forms.Button
    Friend WithEvents txtFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumNF As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvItens As System.Windows.Forms.DataGridView
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCNPJ As System.Windows.Forms.TextBox
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnValidar As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cProd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xProd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NCM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CEST As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CFOP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uCOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qCom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vUnCom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vProd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ok As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
End Class
