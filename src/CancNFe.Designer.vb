<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CancNFe
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCanNFe = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInicio = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtFim = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCondNFe = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbAno = New System.Windows.Forms.ComboBox()
        Me.btnVerInu = New System.Windows.Forms.Button()
        Me.cmbModelo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblCNPJ = New System.Windows.Forms.Label()
        Me.lblVersao = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCanNFe
        '
        Me.btnCanNFe.ForeColor = System.Drawing.Color.Red
        Me.btnCanNFe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCanNFe.Location = New System.Drawing.Point(15, 108)
        Me.btnCanNFe.Name = "btnCanNFe"
        Me.btnCanNFe.Size = New System.Drawing.Size(124, 40)
        Me.btnCanNFe.TabIndex = 40
        Me.btnCanNFe.Text = "Confirmar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Inutilização"
        Me.btnCanNFe.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 14)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Num. Inicial:"
        '
        'txtInicio
        '
        Me.txtInicio.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.txtInicio.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInicio.Location = New System.Drawing.Point(99, 63)
        Me.txtInicio.MaxLength = 9
        Me.txtInicio.Name = "txtInicio"
        Me.txtInicio.Size = New System.Drawing.Size(63, 27)
        Me.txtInicio.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Sylfaen", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(71, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(455, 25)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Cancelamento de Numeração de  Nota Fiscal Eletrônica"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.door_in
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(443, 108)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 40)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "&Sair"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtFim
        '
        Me.txtFim.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.txtFim.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFim.Location = New System.Drawing.Point(247, 63)
        Me.txtFim.MaxLength = 9
        Me.txtFim.Name = "txtFim"
        Me.txtFim.Size = New System.Drawing.Size(63, 27)
        Me.txtFim.TabIndex = 46
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(168, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 14)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Num. Final:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(12, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(567, 19)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Este módulo irá realizar a inutilização de uma sequencia que pulou na emissão da N" & _
            "F-e"
        '
        'lblCondNFe
        '
        Me.lblCondNFe.AutoSize = True
        Me.lblCondNFe.BackColor = System.Drawing.Color.Transparent
        Me.lblCondNFe.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCondNFe.Location = New System.Drawing.Point(190, 122)
        Me.lblCondNFe.Name = "lblCondNFe"
        Me.lblCondNFe.Size = New System.Drawing.Size(58, 13)
        Me.lblCondNFe.TabIndex = 48
        Me.lblCondNFe.Text = "Condição"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(316, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 14)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "Ano.."
        '
        'cmbAno
        '
        Me.cmbAno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAno.FormattingEnabled = True
        Me.cmbAno.Items.AddRange(New Object() {"23", "24", "25", "26", "27"})
        Me.cmbAno.Location = New System.Drawing.Point(362, 68)
        Me.cmbAno.Name = "cmbAno"
        Me.cmbAno.Size = New System.Drawing.Size(63, 21)
        Me.cmbAno.TabIndex = 50
        '
        'btnVerInu
        '
        Me.btnVerInu.ForeColor = System.Drawing.Color.Green
        Me.btnVerInu.Image = My.Resources.Resources.magnifier
        Me.btnVerInu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerInu.Location = New System.Drawing.Point(232, 207)
        Me.btnVerInu.Name = "btnVerInu"
        Me.btnVerInu.Size = New System.Drawing.Size(124, 40)
        Me.btnVerInu.TabIndex = 51
        Me.btnVerInu.Text = "Verificar Pedido"
        Me.btnVerInu.UseVisualStyleBackColor = True
        '
        'cmbModelo
        '
        Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelo.FormattingEnabled = True
        Me.cmbModelo.Items.AddRange(New Object() {"55 - NFe", "65 - NFCe"})
        Me.cmbModelo.Location = New System.Drawing.Point(502, 68)
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Size = New System.Drawing.Size(77, 21)
        Me.cmbModelo.TabIndex = 53
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(440, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 14)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Modelo:"
        '
        'lblCNPJ
        '
        Me.lblCNPJ.AutoSize = True
        Me.lblCNPJ.Location = New System.Drawing.Point(12, 207)
        Me.lblCNPJ.Name = "lblCNPJ"
        Me.lblCNPJ.Size = New System.Drawing.Size(32, 13)
        Me.lblCNPJ.TabIndex = 54
        Me.lblCNPJ.Text = "CNPJ"
        '
        'lblVersao
        '
        Me.lblVersao.AutoSize = True
        Me.lblVersao.Location = New System.Drawing.Point(393, 207)
        Me.lblVersao.Name = "lblVersao"
        Me.lblVersao.Size = New System.Drawing.Size(40, 13)
        Me.lblVersao.TabIndex = 55
        Me.lblVersao.Text = "Versao"
        '
        'CancNFe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(601, 263)
        Me.Controls.Add(Me.lblVersao)
        Me.Controls.Add(Me.lblCNPJ)
        Me.Controls.Add(Me.cmbModelo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnVerInu)
        Me.Controls.Add(Me.cmbAno)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblCondNFe)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFim)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtInicio)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCanNFe)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "CancNFe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancelamento de NFe"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCanNFe As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtInicio As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtFim As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCondNFe As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbAno As System.Windows.Forms.ComboBox
    Friend WithEvents btnVerInu As System.Windows.Forms.Button
    Friend WithEvents cmbModelo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCNPJ As System.Windows.Forms.Label
    Friend WithEvents lblVersao As System.Windows.Forms.Label
End Class
