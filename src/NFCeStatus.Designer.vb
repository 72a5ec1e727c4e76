<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NFCeStatus
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvNFCe = New System.Windows.Forms.DataGridView()
        Me.btnVerificar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.btnValidar = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnEmail = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkNFeNFCe = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvNFCe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvNFCe)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(455, 366)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "NF-e Emitidas"
        '
        'dgvNFCe
        '
        Me.dgvNFCe.AllowUserToAddRows = False
        Me.dgvNFCe.AllowUserToDeleteRows = False
        Me.dgvNFCe.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dgvNFCe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvNFCe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNFCe.ColumnHeadersVisible = False
        Me.dgvNFCe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvNFCe.Location = New System.Drawing.Point(3, 18)
        Me.dgvNFCe.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dgvNFCe.Name = "dgvNFCe"
        Me.dgvNFCe.ReadOnly = True
        Me.dgvNFCe.RowHeadersVisible = False
        Me.dgvNFCe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNFCe.Size = New System.Drawing.Size(449, 345)
        Me.dgvNFCe.TabIndex = 38
        '
        'btnVerificar
        '
        Me.btnVerificar.Image = My.Resources.Resources.magnifier
        Me.btnVerificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVerificar.Location = New System.Drawing.Point(489, 189)
        Me.btnVerificar.Name = "btnVerificar"
        Me.btnVerificar.Size = New System.Drawing.Size(112, 45)
        Me.btnVerificar.TabIndex = 1
        Me.btnVerificar.Text = "&Verificar"
        Me.btnVerificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVerificar.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(489, 371)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(112, 45)
        Me.btnSair.TabIndex = 2
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'dtpData
        '
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(489, 147)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(111, 22)
        Me.dtpData.TabIndex = 3
        '
        'btnValidar
        '
        Me.btnValidar.Enabled = False
        Me.btnValidar.Image = My.Resources.Resources.tick
        Me.btnValidar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnValidar.Location = New System.Drawing.Point(488, 248)
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.Size = New System.Drawing.Size(112, 45)
        Me.btnValidar.TabIndex = 4
        Me.btnValidar.Text = "&Validar NF-e"
        Me.btnValidar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnValidar.UseVisualStyleBackColor = True
        Me.btnValidar.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.nfe
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(489, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(111, 90)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'btnEmail
        '
        Me.btnEmail.BackgroundImage = My.Resources.Resources._9716_64x64
        Me.btnEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEmail.Enabled = False
        Me.btnEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmail.Location = New System.Drawing.Point(489, 310)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(112, 45)
        Me.btnEmail.TabIndex = 6
        Me.btnEmail.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 503)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(629, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(19, 17)
        Me.ToolStripStatusLabel1.Text = "...."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(11, 465)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(598, 14)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Após clicar no Botão Verificar as NF-es que não estiverem autorizadas, basta dar " & _
    "um duplo clique para Validar"
        '
        'chkNFeNFCe
        '
        Me.chkNFeNFCe.AutoSize = True
        Me.chkNFeNFCe.Font = New System.Drawing.Font("Tahoma", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNFeNFCe.Location = New System.Drawing.Point(17, 13)
        Me.chkNFeNFCe.Name = "chkNFeNFCe"
        Me.chkNFeNFCe.Size = New System.Drawing.Size(164, 22)
        Me.chkNFeNFCe.TabIndex = 9
        Me.chkNFeNFCe.Text = "Trocar para NFC-e"
        Me.chkNFeNFCe.UseVisualStyleBackColor = True
        '
        'NFCeStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(629, 525)
        Me.Controls.Add(Me.chkNFeNFCe)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnEmail)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnValidar)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnVerificar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "NFCeStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verificação de Status de NFC-e"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvNFCe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnVerificar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnValidar As System.Windows.Forms.Button
    Friend WithEvents dgvNFCe As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnEmail As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkNFeNFCe As System.Windows.Forms.CheckBox
End Class
