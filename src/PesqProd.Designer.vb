<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PesqProd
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBarras = New System.Windows.Forms.TextBox()
        Me.lblRefer = New System.Windows.Forms.Label()
        Me.lblBarras = New System.Windows.Forms.Label()
        Me.lblDescricao = New System.Windows.Forms.Label()
        Me.lblValor = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PicFoto = New System.Windows.Forms.PictureBox()
        Me.lblCod = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(81, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código de Barras:"
        '
        'txtBarras
        '
        Me.txtBarras.Location = New System.Drawing.Point(181, 17)
        Me.txtBarras.MaxLength = 15
        Me.txtBarras.Name = "txtBarras"
        Me.txtBarras.Size = New System.Drawing.Size(100, 21)
        Me.txtBarras.TabIndex = 1
        '
        'lblRefer
        '
        Me.lblRefer.AutoSize = True
        Me.lblRefer.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefer.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblRefer.Location = New System.Drawing.Point(178, 116)
        Me.lblRefer.Name = "lblRefer"
        Me.lblRefer.Size = New System.Drawing.Size(28, 23)
        Me.lblRefer.TabIndex = 3
        Me.lblRefer.Text = "..."
        '
        'lblBarras
        '
        Me.lblBarras.AutoSize = True
        Me.lblBarras.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarras.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblBarras.Location = New System.Drawing.Point(177, 67)
        Me.lblBarras.Name = "lblBarras"
        Me.lblBarras.Size = New System.Drawing.Size(28, 23)
        Me.lblBarras.TabIndex = 4
        Me.lblBarras.Text = "..."
        '
        'lblDescricao
        '
        Me.lblDescricao.AutoSize = True
        Me.lblDescricao.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescricao.Location = New System.Drawing.Point(178, 164)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(39, 33)
        Me.lblDescricao.TabIndex = 5
        Me.lblDescricao.Text = "..."
        '
        'lblValor
        '
        Me.lblValor.AutoSize = True
        Me.lblValor.Font = New System.Drawing.Font("Century Schoolbook", 36.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValor.ForeColor = System.Drawing.Color.Blue
        Me.lblValor.Location = New System.Drawing.Point(326, 230)
        Me.lblValor.Name = "lblValor"
        Me.lblValor.Size = New System.Drawing.Size(67, 57)
        Me.lblValor.TabIndex = 6
        Me.lblValor.Text = "..."
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.bar_code_icon
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(15, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(43, 38)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'PicFoto
        '
        Me.PicFoto.Location = New System.Drawing.Point(15, 67)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(144, 179)
        Me.PicFoto.TabIndex = 2
        Me.PicFoto.TabStop = False
        '
        'lblCod
        '
        Me.lblCod.AutoSize = True
        Me.lblCod.Location = New System.Drawing.Point(577, 75)
        Me.lblCod.Name = "lblCod"
        Me.lblCod.Size = New System.Drawing.Size(19, 13)
        Me.lblCod.TabIndex = 8
        Me.lblCod.Text = "..."
        '
        'PesqProd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(672, 291)
        Me.Controls.Add(Me.lblCod)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblValor)
        Me.Controls.Add(Me.lblDescricao)
        Me.Controls.Add(Me.lblBarras)
        Me.Controls.Add(Me.lblRefer)
        Me.Controls.Add(Me.PicFoto)
        Me.Controls.Add(Me.txtBarras)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "PesqProd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PesqProd"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBarras As System.Windows.Forms.TextBox
    Friend WithEvents PicFoto As System.Windows.Forms.PictureBox
    Friend WithEvents lblRefer As System.Windows.Forms.Label
    Friend WithEvents lblBarras As System.Windows.Forms.Label
    Friend WithEvents lblDescricao As System.Windows.Forms.Label
    Friend WithEvents lblValor As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCod As System.Windows.Forms.Label
End Class
