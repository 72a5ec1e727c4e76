<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Estatisticas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Estatisticas))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvProdutos = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvEntradas = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblCaixa = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgvDebitosSoma = New System.Windows.Forms.DataGridView()
        Me.dgvCreditosSoma = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvDebitos = New System.Windows.Forms.DataGridView()
        Me.dgvCreditos = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvGrupo = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.chkDebCreClientes = New System.Windows.Forms.CheckBox()
        Me.dgvCliAbe = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.dtpData2 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvProdutos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvEntradas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvDebitosSoma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCreditosSoma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDebitos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCreditos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvGrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvCliAbe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(5, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(725, 342)
        Me.TabControl1.TabIndex = 87
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Silver
        Me.TabPage1.Controls.Add(Me.dgvProdutos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(717, 314)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Vendas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvProdutos
        '
        Me.dgvProdutos.AllowUserToAddRows = False
        Me.dgvProdutos.AllowUserToDeleteRows = False
        Me.dgvProdutos.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvProdutos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvProdutos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProdutos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProdutos.Location = New System.Drawing.Point(3, 3)
        Me.dgvProdutos.Name = "dgvProdutos"
        Me.dgvProdutos.ReadOnly = True
        Me.dgvProdutos.RowHeadersVisible = False
        Me.dgvProdutos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProdutos.Size = New System.Drawing.Size(711, 308)
        Me.dgvProdutos.TabIndex = 21
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Silver
        Me.TabPage2.Controls.Add(Me.dgvEntradas)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(717, 314)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Compras"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvEntradas
        '
        Me.dgvEntradas.AllowUserToAddRows = False
        Me.dgvEntradas.AllowUserToDeleteRows = False
        Me.dgvEntradas.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvEntradas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvEntradas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEntradas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEntradas.Location = New System.Drawing.Point(3, 3)
        Me.dgvEntradas.Name = "dgvEntradas"
        Me.dgvEntradas.ReadOnly = True
        Me.dgvEntradas.RowHeadersVisible = False
        Me.dgvEntradas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntradas.Size = New System.Drawing.Size(711, 308)
        Me.dgvEntradas.TabIndex = 22
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lblCaixa)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.dgvDebitosSoma)
        Me.TabPage4.Controls.Add(Me.dgvCreditosSoma)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.dgvDebitos)
        Me.TabPage4.Controls.Add(Me.dgvCreditos)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(717, 314)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Vendas/Compras por Forma Pgto"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'lblCaixa
        '
        Me.lblCaixa.AutoSize = True
        Me.lblCaixa.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaixa.ForeColor = System.Drawing.Color.Maroon
        Me.lblCaixa.Location = New System.Drawing.Point(501, 150)
        Me.lblCaixa.Name = "lblCaixa"
        Me.lblCaixa.Size = New System.Drawing.Size(15, 17)
        Me.lblCaixa.TabIndex = 97
        Me.lblCaixa.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(384, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 15)
        Me.Label4.TabIndex = 96
        Me.Label4.Text = "Total Caixa Periodo:"
        '
        'dgvDebitosSoma
        '
        Me.dgvDebitosSoma.AllowUserToAddRows = False
        Me.dgvDebitosSoma.AllowUserToDeleteRows = False
        Me.dgvDebitosSoma.BackgroundColor = System.Drawing.Color.PapayaWhip
        Me.dgvDebitosSoma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDebitosSoma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDebitosSoma.Location = New System.Drawing.Point(387, 168)
        Me.dgvDebitosSoma.Name = "dgvDebitosSoma"
        Me.dgvDebitosSoma.ReadOnly = True
        Me.dgvDebitosSoma.RowHeadersVisible = False
        Me.dgvDebitosSoma.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDebitosSoma.Size = New System.Drawing.Size(317, 141)
        Me.dgvDebitosSoma.TabIndex = 93
        '
        'dgvCreditosSoma
        '
        Me.dgvCreditosSoma.AllowUserToAddRows = False
        Me.dgvCreditosSoma.AllowUserToDeleteRows = False
        Me.dgvCreditosSoma.BackgroundColor = System.Drawing.Color.LightYellow
        Me.dgvCreditosSoma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCreditosSoma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCreditosSoma.Location = New System.Drawing.Point(387, 3)
        Me.dgvCreditosSoma.Name = "dgvCreditosSoma"
        Me.dgvCreditosSoma.ReadOnly = True
        Me.dgvCreditosSoma.RowHeadersVisible = False
        Me.dgvCreditosSoma.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCreditosSoma.Size = New System.Drawing.Size(317, 141)
        Me.dgvCreditosSoma.TabIndex = 92
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(253, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "* * Débitos * *"
        '
        'dgvDebitos
        '
        Me.dgvDebitos.AllowUserToAddRows = False
        Me.dgvDebitos.AllowUserToDeleteRows = False
        Me.dgvDebitos.BackgroundColor = System.Drawing.Color.PapayaWhip
        Me.dgvDebitos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDebitos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDebitos.Location = New System.Drawing.Point(3, 170)
        Me.dgvDebitos.Name = "dgvDebitos"
        Me.dgvDebitos.ReadOnly = True
        Me.dgvDebitos.RowHeadersVisible = False
        Me.dgvDebitos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDebitos.Size = New System.Drawing.Size(378, 141)
        Me.dgvDebitos.TabIndex = 23
        '
        'dgvCreditos
        '
        Me.dgvCreditos.AllowUserToAddRows = False
        Me.dgvCreditos.AllowUserToDeleteRows = False
        Me.dgvCreditos.BackgroundColor = System.Drawing.Color.LightYellow
        Me.dgvCreditos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCreditos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCreditos.Location = New System.Drawing.Point(3, 3)
        Me.dgvCreditos.Name = "dgvCreditos"
        Me.dgvCreditos.ReadOnly = True
        Me.dgvCreditos.RowHeadersVisible = False
        Me.dgvCreditos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCreditos.Size = New System.Drawing.Size(378, 141)
        Me.dgvCreditos.TabIndex = 22
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvGrupo)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(717, 314)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "Venda por Grupo"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvGrupo
        '
        Me.dgvGrupo.AllowUserToAddRows = False
        Me.dgvGrupo.AllowUserToDeleteRows = False
        Me.dgvGrupo.BackgroundColor = System.Drawing.Color.Beige
        Me.dgvGrupo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGrupo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGrupo.Location = New System.Drawing.Point(0, 0)
        Me.dgvGrupo.Name = "dgvGrupo"
        Me.dgvGrupo.ReadOnly = True
        Me.dgvGrupo.RowHeadersVisible = False
        Me.dgvGrupo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGrupo.Size = New System.Drawing.Size(717, 314)
        Me.dgvGrupo.TabIndex = 24
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.chkDebCreClientes)
        Me.TabPage5.Controls.Add(Me.dgvCliAbe)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(717, 314)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Clientes em Aberto"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'chkDebCreClientes
        '
        Me.chkDebCreClientes.AutoSize = True
        Me.chkDebCreClientes.Location = New System.Drawing.Point(28, 284)
        Me.chkDebCreClientes.Name = "chkDebCreClientes"
        Me.chkDebCreClientes.Size = New System.Drawing.Size(162, 19)
        Me.chkDebCreClientes.TabIndex = 23
        Me.chkDebCreClientes.Text = "Trocar Abertas para Pagas"
        Me.chkDebCreClientes.UseVisualStyleBackColor = True
        '
        'dgvCliAbe
        '
        Me.dgvCliAbe.AllowUserToAddRows = False
        Me.dgvCliAbe.AllowUserToDeleteRows = False
        Me.dgvCliAbe.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvCliAbe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCliAbe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCliAbe.Location = New System.Drawing.Point(0, 0)
        Me.dgvCliAbe.Name = "dgvCliAbe"
        Me.dgvCliAbe.ReadOnly = True
        Me.dgvCliAbe.RowHeadersVisible = False
        Me.dgvCliAbe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCliAbe.Size = New System.Drawing.Size(717, 270)
        Me.dgvCliAbe.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 379)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 15)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Data de Inicio:"
        '
        'dtpData
        '
        Me.dtpData.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(102, 375)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(119, 23)
        Me.dtpData.TabIndex = 91
        '
        'dtpData2
        '
        Me.dtpData2.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData2.Location = New System.Drawing.Point(332, 375)
        Me.dtpData2.Name = "dtpData2"
        Me.dtpData2.Size = New System.Drawing.Size(119, 23)
        Me.dtpData2.TabIndex = 93
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(242, 379)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 15)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = "Data de Final:"
        '
        'btnSair
        '
        Me.btnSair.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.ForeColor = System.Drawing.Color.Red
        Me.btnSair.Image = Global.SYREVEL.My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(624, 361)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(106, 50)
        Me.btnSair.TabIndex = 88
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.BackgroundImage = Global.SYREVEL.My.Resources.Resources.Impressora
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImprimir.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ForeColor = System.Drawing.Color.Black
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(479, 361)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(106, 50)
        Me.btnImprimir.TabIndex = 94
        Me.btnImprimir.Text = "&Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        Me.btnImprimir.Visible = False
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
        'Estatisticas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(742, 421)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.dtpData2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Estatisticas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estatisticas de Movimentação"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvProdutos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvEntradas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.dgvDebitosSoma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCreditosSoma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDebitos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCreditos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvGrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.dgvCliAbe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvProdutos As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvEntradas As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents dgvCreditos As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvDebitos As System.Windows.Forms.DataGridView
    Friend WithEvents dtpData2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvDebitosSoma As System.Windows.Forms.DataGridView
    Friend WithEvents dgvCreditosSoma As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgvGrupo As System.Windows.Forms.DataGridView
    Friend WithEvents lblCaixa As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents dgvCliAbe As System.Windows.Forms.DataGridView
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents chkDebCreClientes As System.Windows.Forms.CheckBox
End Class
