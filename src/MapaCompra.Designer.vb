<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MapaCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MapaCompra))
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.Gb = New System.Windows.Forms.GroupBox()
        Me.CBGeral = New System.Windows.Forms.CheckBox()
        Me.dtpData2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpData1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.dtpFin = New System.Windows.Forms.DateTimePicker()
        Me.dtpIni = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgv2 = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.cmbTipoPesquisa = New System.Windows.Forms.ComboBox()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.dgvPesRef = New System.Windows.Forms.DataGridView()
        Me.btnImpDetalhado = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblEst = New System.Windows.Forms.Label()
        Me.lblVend = New System.Windows.Forms.Label()
        Me.lblComp = New System.Windows.Forms.Label()
        Me.Gb.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvPesRef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.Transparent
        Me.btnImprimir.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnImprimir.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ForeColor = System.Drawing.Color.Maroon
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(612, 579)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(108, 40)
        Me.btnImprimir.TabIndex = 42
        Me.btnImprimir.Text = "Imprimir " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&Agrupada"
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.Transparent
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSair.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(612, 671)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(108, 40)
        Me.btnSair.TabIndex = 41
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = False
        '
        'Gb
        '
        Me.Gb.Controls.Add(Me.CBGeral)
        Me.Gb.Controls.Add(Me.dtpData2)
        Me.Gb.Controls.Add(Me.dtpData1)
        Me.Gb.Controls.Add(Me.Label1)
        Me.Gb.Controls.Add(Me.PictureBox1)
        Me.Gb.Controls.Add(Me.dtpFin)
        Me.Gb.Controls.Add(Me.dtpIni)
        Me.Gb.Controls.Add(Me.Label3)
        Me.Gb.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gb.Location = New System.Drawing.Point(12, 552)
        Me.Gb.Name = "Gb"
        Me.Gb.Size = New System.Drawing.Size(399, 149)
        Me.Gb.TabIndex = 40
        Me.Gb.TabStop = False
        Me.Gb.Text = "Regra de Filtro"
        '
        'CBGeral
        '
        Me.CBGeral.AutoSize = True
        Me.CBGeral.Location = New System.Drawing.Point(73, 122)
        Me.CBGeral.Name = "CBGeral"
        Me.CBGeral.Size = New System.Drawing.Size(114, 19)
        Me.CBGeral.TabIndex = 18
        Me.CBGeral.Text = "Apresentar Geral"
        Me.CBGeral.UseVisualStyleBackColor = True
        '
        'dtpData2
        '
        Me.dtpData2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData2.Location = New System.Drawing.Point(283, 80)
        Me.dtpData2.Name = "dtpData2"
        Me.dtpData2.Size = New System.Drawing.Size(104, 23)
        Me.dtpData2.TabIndex = 17
        '
        'dtpData1
        '
        Me.dtpData1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData1.Location = New System.Drawing.Point(283, 34)
        Me.dtpData1.Name = "dtpData1"
        Me.dtpData1.Size = New System.Drawing.Size(104, 23)
        Me.dtpData1.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(231, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Vendas:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Presentation_icon
        Me.PictureBox1.Location = New System.Drawing.Point(7, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(59, 54)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'dtpFin
        '
        Me.dtpFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFin.Location = New System.Drawing.Point(117, 80)
        Me.dtpFin.Name = "dtpFin"
        Me.dtpFin.Size = New System.Drawing.Size(104, 23)
        Me.dtpFin.TabIndex = 13
        '
        'dtpIni
        '
        Me.dtpIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpIni.Location = New System.Drawing.Point(117, 34)
        Me.dtpIni.Name = "dtpIni"
        Me.dtpIni.Size = New System.Drawing.Size(104, 23)
        Me.dtpIni.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(70, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Compra:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(14, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(706, 534)
        Me.TabControl1.TabIndex = 44
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgv)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(698, 508)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Agrupado"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(3, 3)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(692, 502)
        Me.dgv.TabIndex = 44
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgv2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(698, 508)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalhado p/Familia"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgv2
        '
        Me.dgv2.AllowUserToAddRows = False
        Me.dgv2.AllowUserToDeleteRows = False
        Me.dgv2.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv2.Location = New System.Drawing.Point(3, 3)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.ReadOnly = True
        Me.dgv2.RowHeadersVisible = False
        Me.dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv2.Size = New System.Drawing.Size(692, 502)
        Me.dgv2.TabIndex = 45
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.cmbTipoPesquisa)
        Me.TabPage4.Controls.Add(Me.dtpData)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.txtReferencia)
        Me.TabPage4.Controls.Add(Me.dgvPesRef)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(698, 508)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Pesquisa Referencia"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'cmbTipoPesquisa
        '
        Me.cmbTipoPesquisa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPesquisa.FormattingEnabled = True
        Me.cmbTipoPesquisa.Items.AddRange(New Object() {"Referencia", "Contr Interno"})
        Me.cmbTipoPesquisa.Location = New System.Drawing.Point(3, 14)
        Me.cmbTipoPesquisa.Name = "cmbTipoPesquisa"
        Me.cmbTipoPesquisa.Size = New System.Drawing.Size(121, 21)
        Me.cmbTipoPesquisa.TabIndex = 51
        '
        'dtpData
        '
        Me.dtpData.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(349, 14)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(104, 22)
        Me.dtpData.TabIndex = 50
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(247, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "Inicio de Pesquisa:"
        '
        'txtReferencia
        '
        Me.txtReferencia.Location = New System.Drawing.Point(130, 14)
        Me.txtReferencia.MaxLength = 10
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(100, 21)
        Me.txtReferencia.TabIndex = 48
        '
        'dgvPesRef
        '
        Me.dgvPesRef.AllowUserToAddRows = False
        Me.dgvPesRef.AllowUserToDeleteRows = False
        Me.dgvPesRef.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvPesRef.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPesRef.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPesRef.Location = New System.Drawing.Point(3, 49)
        Me.dgvPesRef.Name = "dgvPesRef"
        Me.dgvPesRef.ReadOnly = True
        Me.dgvPesRef.RowHeadersVisible = False
        Me.dgvPesRef.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPesRef.Size = New System.Drawing.Size(692, 456)
        Me.dgvPesRef.TabIndex = 46
        '
        'btnImpDetalhado
        '
        Me.btnImpDetalhado.BackColor = System.Drawing.Color.Transparent
        Me.btnImpDetalhado.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnImpDetalhado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImpDetalhado.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnImpDetalhado.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpDetalhado.ForeColor = System.Drawing.Color.Black
        Me.btnImpDetalhado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImpDetalhado.Location = New System.Drawing.Point(612, 625)
        Me.btnImpDetalhado.Name = "btnImpDetalhado"
        Me.btnImpDetalhado.Size = New System.Drawing.Size(108, 40)
        Me.btnImpDetalhado.TabIndex = 45
        Me.btnImpDetalhado.Text = "Impressão Detalhada"
        Me.btnImpDetalhado.UseVisualStyleBackColor = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label2.Location = New System.Drawing.Point(421, 563)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Estoque:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label5.Location = New System.Drawing.Point(421, 593)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Vendas:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(421, 626)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Compra:"
        '
        'lblEst
        '
        Me.lblEst.AutoSize = True
        Me.lblEst.BackColor = System.Drawing.Color.Transparent
        Me.lblEst.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEst.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblEst.Location = New System.Drawing.Point(499, 562)
        Me.lblEst.Name = "lblEst"
        Me.lblEst.Size = New System.Drawing.Size(14, 14)
        Me.lblEst.TabIndex = 51
        Me.lblEst.Text = "0"
        '
        'lblVend
        '
        Me.lblVend.AutoSize = True
        Me.lblVend.BackColor = System.Drawing.Color.Transparent
        Me.lblVend.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVend.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblVend.Location = New System.Drawing.Point(499, 592)
        Me.lblVend.Name = "lblVend"
        Me.lblVend.Size = New System.Drawing.Size(14, 14)
        Me.lblVend.TabIndex = 53
        Me.lblVend.Text = "0"
        '
        'lblComp
        '
        Me.lblComp.AutoSize = True
        Me.lblComp.BackColor = System.Drawing.Color.Transparent
        Me.lblComp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComp.Location = New System.Drawing.Point(499, 625)
        Me.lblComp.Name = "lblComp"
        Me.lblComp.Size = New System.Drawing.Size(14, 14)
        Me.lblComp.TabIndex = 54
        Me.lblComp.Text = "0"
        '
        'MapaCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImage = My.Resources.Resources.rain_icon
        Me.ClientSize = New System.Drawing.Size(730, 725)
        Me.Controls.Add(Me.lblComp)
        Me.Controls.Add(Me.lblVend)
        Me.Controls.Add(Me.lblEst)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnImpDetalhado)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.Gb)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MapaCompra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MapaCompra"
        Me.Gb.ResumeLayout(False)
        Me.Gb.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.dgvPesRef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents Gb As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents dtpFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents dtpData2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpData1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnImpDetalhado As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblEst As System.Windows.Forms.Label
    Friend WithEvents lblVend As System.Windows.Forms.Label
    Friend WithEvents lblComp As System.Windows.Forms.Label
    Friend WithEvents CBGeral As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents txtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents dgvPesRef As System.Windows.Forms.DataGridView
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoPesquisa As System.Windows.Forms.ComboBox
End Class
