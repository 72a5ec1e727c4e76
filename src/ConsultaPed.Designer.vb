<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConsultaPed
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
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbPgmMotorista = New System.Windows.Forms.ComboBox()
        Me.btnAltTotal = New System.Windows.Forms.Button()
        Me.chkPendente = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.dtpProgData = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOrdem = New System.Windows.Forms.TextBox()
        Me.btnProgWeb = New System.Windows.Forms.Button()
        Me.btnOrdVoltou = New System.Windows.Forms.Button()
        Me.btnAltItem = New System.Windows.Forms.Button()
        Me.btnCancela = New System.Windows.Forms.Button()
        Me.btnConfParcial = New System.Windows.Forms.Button()
        Me.btnConfirma = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.ColumnHeadersVisible = False
        Me.dgv.Location = New System.Drawing.Point(12, 34)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(853, 371)
        Me.dgv.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Data:"
        '
        'dtpData
        '
        Me.dtpData.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Location = New System.Drawing.Point(54, 4)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(242, 24)
        Me.dtpData.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(302, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Num. da Ordem:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(485, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Motorista:"
        '
        'cmbPgmMotorista
        '
        Me.cmbPgmMotorista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPgmMotorista.FormattingEnabled = True
        Me.cmbPgmMotorista.Location = New System.Drawing.Point(551, 7)
        Me.cmbPgmMotorista.Name = "cmbPgmMotorista"
        Me.cmbPgmMotorista.Size = New System.Drawing.Size(111, 21)
        Me.cmbPgmMotorista.TabIndex = 20
        '
        'btnAltTotal
        '
        Me.btnAltTotal.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAltTotal.ForeColor = System.Drawing.Color.Maroon
        Me.btnAltTotal.Image = My.Resources.Resources.calendar
        Me.btnAltTotal.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAltTotal.Location = New System.Drawing.Point(492, 457)
        Me.btnAltTotal.Name = "btnAltTotal"
        Me.btnAltTotal.Size = New System.Drawing.Size(90, 50)
        Me.btnAltTotal.TabIndex = 6
        Me.btnAltTotal.Text = "&Reprog Total"
        Me.btnAltTotal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAltTotal.UseVisualStyleBackColor = True
        '
        'chkPendente
        '
        Me.chkPendente.AutoSize = True
        Me.chkPendente.BackColor = System.Drawing.Color.Transparent
        Me.chkPendente.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPendente.Location = New System.Drawing.Point(712, 9)
        Me.chkPendente.Name = "chkPendente"
        Me.chkPendente.Size = New System.Drawing.Size(139, 19)
        Me.chkPendente.TabIndex = 24
        Me.chkPendente.Text = "Entregas Confirmadas"
        Me.chkPendente.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(14, 417)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Observação:"
        Me.Label4.Visible = False
        '
        'txtObservacao
        '
        Me.txtObservacao.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtObservacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservacao.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.Location = New System.Drawing.Point(108, 415)
        Me.txtObservacao.MaxLength = 60
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(366, 24)
        Me.txtObservacao.TabIndex = 27
        Me.txtObservacao.Visible = False
        '
        'dtpProgData
        '
        Me.dtpProgData.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpProgData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpProgData.Location = New System.Drawing.Point(765, 414)
        Me.dtpProgData.Name = "dtpProgData"
        Me.dtpProgData.Size = New System.Drawing.Size(100, 24)
        Me.dtpProgData.TabIndex = 28
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Teal
        Me.Label5.Location = New System.Drawing.Point(657, 417)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 15)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Reprogramar para:"
        '
        'txtOrdem
        '
        Me.txtOrdem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtOrdem.Location = New System.Drawing.Point(396, 7)
        Me.txtOrdem.MaxLength = 10
        Me.txtOrdem.Name = "txtOrdem"
        Me.txtOrdem.Size = New System.Drawing.Size(61, 20)
        Me.txtOrdem.TabIndex = 30
        '
        'btnProgWeb
        '
        Me.btnProgWeb.BackgroundImage = My.Resources.Resources.Network_2_icon
        Me.btnProgWeb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProgWeb.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProgWeb.ForeColor = System.Drawing.Color.Green
        Me.btnProgWeb.Location = New System.Drawing.Point(588, 457)
        Me.btnProgWeb.Name = "btnProgWeb"
        Me.btnProgWeb.Size = New System.Drawing.Size(90, 50)
        Me.btnProgWeb.TabIndex = 31
        Me.btnProgWeb.Text = "&Liberar Web"
        Me.btnProgWeb.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProgWeb.UseVisualStyleBackColor = True
        Me.btnProgWeb.Visible = False
        '
        'btnOrdVoltou
        '
        Me.btnOrdVoltou.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrdVoltou.Image = My.Resources.Resources.arrow_refresh
        Me.btnOrdVoltou.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOrdVoltou.Location = New System.Drawing.Point(300, 457)
        Me.btnOrdVoltou.Name = "btnOrdVoltou"
        Me.btnOrdVoltou.Size = New System.Drawing.Size(90, 50)
        Me.btnOrdVoltou.TabIndex = 4
        Me.btnOrdVoltou.Text = "&Ord Voltou"
        Me.btnOrdVoltou.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOrdVoltou.UseVisualStyleBackColor = True
        '
        'btnAltItem
        '
        Me.btnAltItem.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAltItem.Image = My.Resources.Resources.calendar
        Me.btnAltItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAltItem.Location = New System.Drawing.Point(396, 457)
        Me.btnAltItem.Name = "btnAltItem"
        Me.btnAltItem.Size = New System.Drawing.Size(90, 50)
        Me.btnAltItem.TabIndex = 5
        Me.btnAltItem.Text = "&Reprog Item"
        Me.btnAltItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAltItem.UseVisualStyleBackColor = True
        '
        'btnCancela
        '
        Me.btnCancela.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancela.Image = My.Resources.Resources.arrow_refresh
        Me.btnCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancela.Location = New System.Drawing.Point(204, 457)
        Me.btnCancela.Name = "btnCancela"
        Me.btnCancela.Size = New System.Drawing.Size(90, 50)
        Me.btnCancela.TabIndex = 3
        Me.btnCancela.Text = "&Item Voltou"
        Me.btnCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancela.UseVisualStyleBackColor = True
        '
        'btnConfParcial
        '
        Me.btnConfParcial.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfParcial.Image = My.Resources.Resources.tick
        Me.btnConfParcial.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConfParcial.Location = New System.Drawing.Point(12, 457)
        Me.btnConfParcial.Name = "btnConfParcial"
        Me.btnConfParcial.Size = New System.Drawing.Size(90, 50)
        Me.btnConfParcial.TabIndex = 1
        Me.btnConfParcial.Text = "&Conf Parcial"
        Me.btnConfParcial.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConfParcial.UseVisualStyleBackColor = True
        '
        'btnConfirma
        '
        Me.btnConfirma.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfirma.ForeColor = System.Drawing.Color.Maroon
        Me.btnConfirma.Image = My.Resources.Resources.lightning
        Me.btnConfirma.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConfirma.Location = New System.Drawing.Point(108, 457)
        Me.btnConfirma.Name = "btnConfirma"
        Me.btnConfirma.Size = New System.Drawing.Size(90, 50)
        Me.btnConfirma.TabIndex = 2
        Me.btnConfirma.Text = "&Conf Total"
        Me.btnConfirma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConfirma.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = My.Resources.Resources.door_in
        Me.btnSair.Location = New System.Drawing.Point(780, 457)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(90, 50)
        Me.btnSair.TabIndex = 9
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'ConsultaPed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(877, 525)
        Me.Controls.Add(Me.btnProgWeb)
        Me.Controls.Add(Me.txtOrdem)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dtpProgData)
        Me.Controls.Add(Me.btnOrdVoltou)
        Me.Controls.Add(Me.txtObservacao)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkPendente)
        Me.Controls.Add(Me.btnAltTotal)
        Me.Controls.Add(Me.btnAltItem)
        Me.Controls.Add(Me.btnCancela)
        Me.Controls.Add(Me.cmbPgmMotorista)
        Me.Controls.Add(Me.btnConfParcial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnConfirma)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "ConsultaPed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consulta de Pedidos"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnConfirma As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnConfParcial As System.Windows.Forms.Button
    Friend WithEvents cmbPgmMotorista As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancela As System.Windows.Forms.Button
    Friend WithEvents btnAltItem As System.Windows.Forms.Button
    Friend WithEvents btnAltTotal As System.Windows.Forms.Button
    Friend WithEvents chkPendente As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents btnOrdVoltou As System.Windows.Forms.Button
    Friend WithEvents dtpProgData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOrdem As System.Windows.Forms.TextBox
    Friend WithEvents btnProgWeb As System.Windows.Forms.Button
End Class
