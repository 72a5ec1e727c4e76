<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MapaVendas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MapaVendas))
        Me.Gb = New System.Windows.Forms.GroupBox()
        Me.btnGrafico = New System.Windows.Forms.Button()
        Me.btnEmail = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.lblReceb = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblEstoque = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblVendas = New System.Windows.Forms.Label()
        Me.dtpFin = New System.Windows.Forms.DateTimePicker()
        Me.dtpIni = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.dgvMapa = New System.Windows.Forms.DataGridView()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.chkFiltro = New System.Windows.Forms.CheckBox()
        Me.Gb.SuspendLayout()
        CType(Me.dgvMapa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Gb
        '
        Me.Gb.BackColor = System.Drawing.Color.Transparent
        Me.Gb.Controls.Add(Me.chkFiltro)
        Me.Gb.Controls.Add(Me.btnGrafico)
        Me.Gb.Controls.Add(Me.btnEmail)
        Me.Gb.Controls.Add(Me.btnImprimir)
        Me.Gb.Controls.Add(Me.lblReceb)
        Me.Gb.Controls.Add(Me.Label5)
        Me.Gb.Controls.Add(Me.lblEstoque)
        Me.Gb.Controls.Add(Me.Label1)
        Me.Gb.Controls.Add(Me.btnSair)
        Me.Gb.Controls.Add(Me.Label6)
        Me.Gb.Controls.Add(Me.lblVendas)
        Me.Gb.Controls.Add(Me.dtpFin)
        Me.Gb.Controls.Add(Me.dtpIni)
        Me.Gb.Controls.Add(Me.Label3)
        Me.Gb.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gb.Location = New System.Drawing.Point(15, 626)
        Me.Gb.Name = "Gb"
        Me.Gb.Size = New System.Drawing.Size(878, 112)
        Me.Gb.TabIndex = 1
        Me.Gb.TabStop = False
        Me.Gb.Text = "Regra de Filtro"
        '
        'btnGrafico
        '
        Me.btnGrafico.BackColor = System.Drawing.Color.Transparent
        Me.btnGrafico.BackgroundImage = My.Resources.Resources.Presentation_icon
        Me.btnGrafico.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGrafico.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrafico.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGrafico.Location = New System.Drawing.Point(647, 16)
        Me.btnGrafico.Name = "btnGrafico"
        Me.btnGrafico.Size = New System.Drawing.Size(69, 37)
        Me.btnGrafico.TabIndex = 51
        Me.btnGrafico.UseVisualStyleBackColor = False
        '
        'btnEmail
        '
        Me.btnEmail.BackColor = System.Drawing.Color.Transparent
        Me.btnEmail.BackgroundImage = My.Resources.Resources._9716_64x64
        Me.btnEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEmail.Enabled = False
        Me.btnEmail.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmail.Location = New System.Drawing.Point(722, 16)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(69, 37)
        Me.btnEmail.TabIndex = 49
        Me.btnEmail.UseVisualStyleBackColor = False
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.Transparent
        Me.btnImprimir.BackgroundImage = My.Resources.Resources.Impressora
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImprimir.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(797, 16)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(69, 37)
        Me.btnImprimir.TabIndex = 46
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'lblReceb
        '
        Me.lblReceb.AutoSize = True
        Me.lblReceb.BackColor = System.Drawing.Color.Transparent
        Me.lblReceb.Font = New System.Drawing.Font("Lucida Fax", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceb.ForeColor = System.Drawing.Color.Black
        Me.lblReceb.Location = New System.Drawing.Point(572, 36)
        Me.lblReceb.Name = "lblReceb"
        Me.lblReceb.Size = New System.Drawing.Size(15, 15)
        Me.lblReceb.TabIndex = 45
        Me.lblReceb.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Lucida Fax", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label5.Location = New System.Drawing.Point(461, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 14)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Recebimentos:"
        '
        'lblEstoque
        '
        Me.lblEstoque.AutoSize = True
        Me.lblEstoque.Font = New System.Drawing.Font("Lucida Fax", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstoque.ForeColor = System.Drawing.Color.Blue
        Me.lblEstoque.Location = New System.Drawing.Point(245, 35)
        Me.lblEstoque.Name = "lblEstoque"
        Me.lblEstoque.Size = New System.Drawing.Size(16, 16)
        Me.lblEstoque.TabIndex = 42
        Me.lblEstoque.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Fax", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(186, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 14)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Estoque:"
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.Transparent
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSair.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(797, 59)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(69, 37)
        Me.btnSair.TabIndex = 17
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Fax", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(298, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 14)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Pçs  Vendidas:"
        '
        'lblVendas
        '
        Me.lblVendas.AutoSize = True
        Me.lblVendas.Font = New System.Drawing.Font("Lucida Fax", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendas.ForeColor = System.Drawing.Color.Maroon
        Me.lblVendas.Location = New System.Drawing.Point(389, 35)
        Me.lblVendas.Name = "lblVendas"
        Me.lblVendas.Size = New System.Drawing.Size(15, 15)
        Me.lblVendas.TabIndex = 32
        Me.lblVendas.Text = "0"
        '
        'dtpFin
        '
        Me.dtpFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFin.Location = New System.Drawing.Point(61, 59)
        Me.dtpFin.Name = "dtpFin"
        Me.dtpFin.Size = New System.Drawing.Size(104, 23)
        Me.dtpFin.TabIndex = 13
        '
        'dtpIni
        '
        Me.dtpIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpIni.Location = New System.Drawing.Point(61, 30)
        Me.dtpIni.Name = "dtpIni"
        Me.dtpIni.Size = New System.Drawing.Size(104, 23)
        Me.dtpIni.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(6, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Periodo:"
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
        'dgvMapa
        '
        Me.dgvMapa.AllowUserToAddRows = False
        Me.dgvMapa.AllowUserToDeleteRows = False
        Me.dgvMapa.BackgroundColor = System.Drawing.Color.SlateGray
        Me.dgvMapa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMapa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMapa.Location = New System.Drawing.Point(22, 12)
        Me.dgvMapa.Name = "dgvMapa"
        Me.dgvMapa.ReadOnly = True
        Me.dgvMapa.RowHeadersVisible = False
        Me.dgvMapa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMapa.Size = New System.Drawing.Size(871, 608)
        Me.dgvMapa.TabIndex = 27
        '
        'chkFiltro
        '
        Me.chkFiltro.AutoSize = True
        Me.chkFiltro.Location = New System.Drawing.Point(189, 77)
        Me.chkFiltro.Name = "chkFiltro"
        Me.chkFiltro.Size = New System.Drawing.Size(251, 19)
        Me.chkFiltro.TabIndex = 52
        Me.chkFiltro.Text = "Apenas [Vendido - Recebido - Custo - Venda]"
        Me.chkFiltro.UseVisualStyleBackColor = True
        '
        'MapaVendas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(911, 750)
        Me.Controls.Add(Me.dgvMapa)
        Me.Controls.Add(Me.Gb)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MapaVendas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mapa de Vendas"
        Me.Gb.ResumeLayout(False)
        Me.Gb.PerformLayout()
        CType(Me.dgvMapa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Gb As System.Windows.Forms.GroupBox
    Friend WithEvents dtpFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents lblVendas As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgvMapa As System.Windows.Forms.DataGridView
    Friend WithEvents lblEstoque As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblReceb As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents btnEmail As System.Windows.Forms.Button
    Friend WithEvents btnGrafico As System.Windows.Forms.Button
    Friend WithEvents chkFiltro As System.Windows.Forms.CheckBox
End Class
