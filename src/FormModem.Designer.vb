<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormModem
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormModem))
        Me.txtMensagem = New System.Windows.Forms.TextBox
        Me.lstNumeros = New System.Windows.Forms.ListBox
        Me.lblTitulo = New System.Windows.Forms.Label
        Me.lblSMSs = New System.Windows.Forms.Label
        Me.lblTempo = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.toolMensagem = New System.Windows.Forms.ToolStripStatusLabel
        Me.toolStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbPorta = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCaminho = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblChar = New System.Windows.Forms.Label
        Me.cmdSelArquivo = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblLinkJoin = New System.Windows.Forms.LinkLabel
        Me.cmdAtualizar = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.linkRegistro = New System.Windows.Forms.LinkLabel
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMensagem
        '
        Me.txtMensagem.Location = New System.Drawing.Point(201, 116)
        Me.txtMensagem.MaxLength = 150
        Me.txtMensagem.Multiline = True
        Me.txtMensagem.Name = "txtMensagem"
        Me.txtMensagem.Size = New System.Drawing.Size(317, 70)
        Me.txtMensagem.TabIndex = 2
        '
        'lstNumeros
        '
        Me.lstNumeros.FormattingEnabled = True
        Me.lstNumeros.Location = New System.Drawing.Point(12, 25)
        Me.lstNumeros.Name = "lstNumeros"
        Me.lstNumeros.Size = New System.Drawing.Size(169, 251)
        Me.lstNumeros.TabIndex = 4
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Location = New System.Drawing.Point(9, 9)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(98, 13)
        Me.lblTitulo.TabIndex = 3
        Me.lblTitulo.Text = "Telefones a enviar:"
        '
        'lblSMSs
        '
        Me.lblSMSs.AutoSize = True
        Me.lblSMSs.BackColor = System.Drawing.Color.Transparent
        Me.lblSMSs.Location = New System.Drawing.Point(198, 246)
        Me.lblSMSs.Name = "lblSMSs"
        Me.lblSMSs.Size = New System.Drawing.Size(88, 13)
        Me.lblSMSs.TabIndex = 5
        Me.lblSMSs.Text = "SMS enviados: 0"
        '
        'lblTempo
        '
        Me.lblTempo.AutoSize = True
        Me.lblTempo.BackColor = System.Drawing.Color.Transparent
        Me.lblTempo.Location = New System.Drawing.Point(198, 263)
        Me.lblTempo.Name = "lblTempo"
        Me.lblTempo.Size = New System.Drawing.Size(154, 13)
        Me.lblTempo.TabIndex = 6
        Me.lblTempo.Text = "Tempo médio de cada envio: 0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(198, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Mensagem:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolMensagem})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 303)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(528, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'toolMensagem
        '
        Me.toolMensagem.Name = "toolMensagem"
        Me.toolMensagem.Size = New System.Drawing.Size(127, 17)
        Me.toolMensagem.Text = "Mensagens do sistema"
        '
        'toolStatus
        '
        Me.toolStatus.Name = "toolStatus"
        Me.toolStatus.Size = New System.Drawing.Size(121, 17)
        Me.toolStatus.Text = "ToolStripStatusLabel1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(198, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Modem a ser utilizado:"
        '
        'cmbPorta
        '
        Me.cmbPorta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPorta.FormattingEnabled = True
        Me.cmbPorta.Location = New System.Drawing.Point(201, 70)
        Me.cmbPorta.Name = "cmbPorta"
        Me.cmbPorta.Size = New System.Drawing.Size(234, 21)
        Me.cmbPorta.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbPorta, resources.GetString("cmbPorta.ToolTip"))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(198, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Selecionar arquivo TXT:"
        '
        'txtCaminho
        '
        Me.txtCaminho.Location = New System.Drawing.Point(201, 26)
        Me.txtCaminho.Name = "txtCaminho"
        Me.txtCaminho.ReadOnly = True
        Me.txtCaminho.Size = New System.Drawing.Size(276, 20)
        Me.txtCaminho.TabIndex = 12
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'lblChar
        '
        Me.lblChar.BackColor = System.Drawing.Color.Transparent
        Me.lblChar.Location = New System.Drawing.Point(462, 189)
        Me.lblChar.Name = "lblChar"
        Me.lblChar.Size = New System.Drawing.Size(54, 16)
        Me.lblChar.TabIndex = 14
        Me.lblChar.Text = "0/0"
        Me.lblChar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblChar, "Total de caracteres utilizados")
        '
        'cmdSelArquivo
        '
        Me.cmdSelArquivo.Image = My.Resources.Resources.lupa
        Me.cmdSelArquivo.Location = New System.Drawing.Point(483, 20)
        Me.cmdSelArquivo.Name = "cmdSelArquivo"
        Me.cmdSelArquivo.Size = New System.Drawing.Size(35, 26)
        Me.cmdSelArquivo.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmdSelArquivo, "Selecionar arquivo a ser enviado")
        Me.cmdSelArquivo.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.logo_pequena
        Me.PictureBox1.InitialImage = My.Resources.Resources.logo_pequena
        Me.PictureBox1.Location = New System.Drawing.Point(414, 247)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(104, 43)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Desenvolvido por Softhouse Exemplo")
        '
        'lblLinkJoin
        '
        Me.lblLinkJoin.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLinkJoin.AutoSize = True
        Me.lblLinkJoin.BackColor = System.Drawing.Color.Transparent
        Me.lblLinkJoin.LinkColor = System.Drawing.Color.DarkGreen
        Me.lblLinkJoin.Location = New System.Drawing.Point(434, 290)
        Me.lblLinkJoin.Name = "lblLinkJoin"
        Me.lblLinkJoin.Size = New System.Drawing.Size(92, 13)
        Me.lblLinkJoin.TabIndex = 16
        Me.lblLinkJoin.TabStop = True
        Me.lblLinkJoin.Text = "Acesse nosso site"
        Me.ToolTip1.SetToolTip(Me.lblLinkJoin, "www.softexemplo.example")
        '
        'cmdAtualizar
        '
        Me.cmdAtualizar.Image = My.Resources.Resources.atualizar
        Me.cmdAtualizar.Location = New System.Drawing.Point(441, 65)
        Me.cmdAtualizar.Name = "cmdAtualizar"
        Me.cmdAtualizar.Size = New System.Drawing.Size(35, 26)
        Me.cmdAtualizar.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.cmdAtualizar, "Atualizar lista de portas seriais onde existe modem conectado." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A porta é liberada quando o moden 3G" & _
                " é conectado e seu software de controle é aberto.")
        Me.cmdAtualizar.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.comments
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(271, 195)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(176, 38)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "     ENVIAR SMS"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'linkRegistro
        '
        Me.linkRegistro.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.linkRegistro.AutoSize = True
        Me.linkRegistro.BackColor = System.Drawing.Color.Transparent
        Me.linkRegistro.LinkColor = System.Drawing.Color.DarkGreen
        Me.linkRegistro.Location = New System.Drawing.Point(9, 290)
        Me.linkRegistro.Name = "linkRegistro"
        Me.linkRegistro.Size = New System.Drawing.Size(117, 13)
        Me.linkRegistro.TabIndex = 17
        Me.linkRegistro.TabStop = True
        Me.linkRegistro.Text = "Informações de registro"
        '
        'FormModem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.fundo2
        Me.ClientSize = New System.Drawing.Size(528, 325)
        Me.Controls.Add(Me.cmdAtualizar)
        Me.Controls.Add(Me.linkRegistro)
        Me.Controls.Add(Me.lblLinkJoin)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblChar)
        Me.Controls.Add(Me.cmdSelArquivo)
        Me.Controls.Add(Me.txtCaminho)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbPorta)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTempo)
        Me.Controls.Add(Me.lblSMSs)
        Me.Controls.Add(Me.lstNumeros)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.txtMensagem)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormModem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS Sender - Envio de SMS via Moden 3G"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtMensagem As System.Windows.Forms.TextBox
    Friend WithEvents lstNumeros As System.Windows.Forms.ListBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblSMSs As System.Windows.Forms.Label
    Friend WithEvents lblTempo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents toolStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbPorta As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCaminho As System.Windows.Forms.TextBox
    Friend WithEvents cmdSelArquivo As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblChar As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLinkJoin As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents linkRegistro As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdAtualizar As System.Windows.Forms.Button
    Friend WithEvents toolMensagem As System.Windows.Forms.ToolStripStatusLabel

End Class
