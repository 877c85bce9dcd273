<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me.optionsLabel = New System.Windows.Forms.Label()
        Me.playerNameLabel = New System.Windows.Forms.Label()
        Me.PlayerNameTxtBox = New System.Windows.Forms.TextBox()
        Me.PartnerNameLabel = New System.Windows.Forms.Label()
        Me.WestNameLabel = New System.Windows.Forms.Label()
        Me.EastNameLabel = New System.Windows.Forms.Label()
        Me.PartnerNameTxtBox = New System.Windows.Forms.TextBox()
        Me.WestNameTxtBox = New System.Windows.Forms.TextBox()
        Me.EastNameTxtBox = New System.Windows.Forms.TextBox()
        Me.OptionsCancel = New System.Windows.Forms.Button()
        Me.OptionsOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBSoundON = New System.Windows.Forms.RadioButton()
        Me.RBSoundOff = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RBAniOn = New System.Windows.Forms.RadioButton()
        Me.RBAniOff = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'optionsLabel
        '
        Me.optionsLabel.AutoSize = True
        Me.optionsLabel.BackColor = System.Drawing.Color.Transparent
        Me.optionsLabel.Font = New System.Drawing.Font("Segoe Script", 36.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionsLabel.ForeColor = System.Drawing.Color.SandyBrown
        Me.optionsLabel.Location = New System.Drawing.Point(12, 9)
        Me.optionsLabel.Name = "optionsLabel"
        Me.optionsLabel.Size = New System.Drawing.Size(433, 80)
        Me.optionsLabel.TabIndex = 1
        Me.optionsLabel.Text = "Euchre Options"
        '
        'playerNameLabel
        '
        Me.playerNameLabel.AutoSize = True
        Me.playerNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.playerNameLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.playerNameLabel.ForeColor = System.Drawing.Color.LawnGreen
        Me.playerNameLabel.Location = New System.Drawing.Point(3, 98)
        Me.playerNameLabel.Name = "playerNameLabel"
        Me.playerNameLabel.Size = New System.Drawing.Size(200, 19)
        Me.playerNameLabel.TabIndex = 3
        Me.playerNameLabel.Text = "Please enter your name here" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.playerNameLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PlayerNameTxtBox
        '
        Me.PlayerNameTxtBox.BackColor = System.Drawing.Color.DarkBlue
        Me.PlayerNameTxtBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlayerNameTxtBox.ForeColor = System.Drawing.Color.Turquoise
        Me.PlayerNameTxtBox.Location = New System.Drawing.Point(280, 98)
        Me.PlayerNameTxtBox.Name = "PlayerNameTxtBox"
        Me.PlayerNameTxtBox.Size = New System.Drawing.Size(171, 26)
        Me.PlayerNameTxtBox.TabIndex = 4
        Me.PlayerNameTxtBox.Text = "Your Name"
        Me.PlayerNameTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PlayerNameTxtBox, "Enter your name here")
        '
        'PartnerNameLabel
        '
        Me.PartnerNameLabel.AutoSize = True
        Me.PartnerNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.PartnerNameLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartnerNameLabel.ForeColor = System.Drawing.Color.LawnGreen
        Me.PartnerNameLabel.Location = New System.Drawing.Point(3, 144)
        Me.PartnerNameLabel.Name = "PartnerNameLabel"
        Me.PartnerNameLabel.Size = New System.Drawing.Size(265, 19)
        Me.PartnerNameLabel.TabIndex = 3
        Me.PartnerNameLabel.Text = "Please enter your Partner's name here"
        Me.PartnerNameLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WestNameLabel
        '
        Me.WestNameLabel.AutoSize = True
        Me.WestNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.WestNameLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WestNameLabel.ForeColor = System.Drawing.Color.LawnGreen
        Me.WestNameLabel.Location = New System.Drawing.Point(2, 192)
        Me.WestNameLabel.Name = "WestNameLabel"
        Me.WestNameLabel.Size = New System.Drawing.Size(267, 19)
        Me.WestNameLabel.TabIndex = 3
        Me.WestNameLabel.Text = "Player enter left opponent's name here" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.WestNameLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EastNameLabel
        '
        Me.EastNameLabel.AutoSize = True
        Me.EastNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.EastNameLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EastNameLabel.ForeColor = System.Drawing.Color.LawnGreen
        Me.EastNameLabel.Location = New System.Drawing.Point(2, 227)
        Me.EastNameLabel.Name = "EastNameLabel"
        Me.EastNameLabel.Size = New System.Drawing.Size(277, 19)
        Me.EastNameLabel.TabIndex = 3
        Me.EastNameLabel.Text = "Please enter right opponent's name here"
        Me.EastNameLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PartnerNameTxtBox
        '
        Me.PartnerNameTxtBox.BackColor = System.Drawing.Color.DarkBlue
        Me.PartnerNameTxtBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartnerNameTxtBox.ForeColor = System.Drawing.Color.Turquoise
        Me.PartnerNameTxtBox.Location = New System.Drawing.Point(280, 137)
        Me.PartnerNameTxtBox.Name = "PartnerNameTxtBox"
        Me.PartnerNameTxtBox.Size = New System.Drawing.Size(171, 26)
        Me.PartnerNameTxtBox.TabIndex = 4
        Me.PartnerNameTxtBox.Text = "Partner Name"
        Me.PartnerNameTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PartnerNameTxtBox, "Enter the name of your partner")
        '
        'WestNameTxtBox
        '
        Me.WestNameTxtBox.BackColor = System.Drawing.Color.DarkBlue
        Me.WestNameTxtBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WestNameTxtBox.ForeColor = System.Drawing.Color.Turquoise
        Me.WestNameTxtBox.Location = New System.Drawing.Point(280, 185)
        Me.WestNameTxtBox.Name = "WestNameTxtBox"
        Me.WestNameTxtBox.Size = New System.Drawing.Size(171, 26)
        Me.WestNameTxtBox.TabIndex = 4
        Me.WestNameTxtBox.Text = "West Name"
        Me.WestNameTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.WestNameTxtBox, "Enter name of Left Opponent")
        '
        'EastNameTxtBox
        '
        Me.EastNameTxtBox.BackColor = System.Drawing.Color.DarkBlue
        Me.EastNameTxtBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EastNameTxtBox.ForeColor = System.Drawing.Color.Turquoise
        Me.EastNameTxtBox.Location = New System.Drawing.Point(280, 220)
        Me.EastNameTxtBox.Name = "EastNameTxtBox"
        Me.EastNameTxtBox.Size = New System.Drawing.Size(171, 26)
        Me.EastNameTxtBox.TabIndex = 4
        Me.EastNameTxtBox.Text = "East Name"
        Me.EastNameTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.EastNameTxtBox, "Enter name of right opponent")
        '
        'OptionsCancel
        '
        Me.OptionsCancel.BackColor = System.Drawing.Color.Maroon
        Me.OptionsCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OptionsCancel.Font = New System.Drawing.Font("Verdana", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsCancel.ForeColor = System.Drawing.Color.PaleGreen
        Me.OptionsCancel.Image = My.Resources.Resources.BtnCancel
        Me.OptionsCancel.Location = New System.Drawing.Point(68, 363)
        Me.OptionsCancel.Name = "OptionsCancel"
        Me.OptionsCancel.Size = New System.Drawing.Size(88, 58)
        Me.OptionsCancel.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.OptionsCancel, "Click to cancel and do nothing")
        Me.OptionsCancel.UseVisualStyleBackColor = False
        '
        'OptionsOK
        '
        Me.OptionsOK.BackColor = System.Drawing.Color.Maroon
        Me.OptionsOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OptionsOK.Font = New System.Drawing.Font("Verdana", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsOK.ForeColor = System.Drawing.Color.PaleGreen
        Me.OptionsOK.Image = My.Resources.Resources.BtnSave
        Me.OptionsOK.Location = New System.Drawing.Point(242, 363)
        Me.OptionsOK.Name = "OptionsOK"
        Me.OptionsOK.Size = New System.Drawing.Size(108, 58)
        Me.OptionsOK.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.OptionsOK, "Click to save your settings")
        Me.OptionsOK.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Moccasin
        Me.GroupBox1.Controls.Add(Me.RBSoundON)
        Me.GroupBox1.Controls.Add(Me.RBSoundOff)
        Me.GroupBox1.Font = New System.Drawing.Font("Times New Roman", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(36, 271)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(148, 68)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Card sounds on or off?"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Turn sound on and off")
        '
        'RBSoundON
        '
        Me.RBSoundON.AutoSize = True
        Me.RBSoundON.Location = New System.Drawing.Point(19, 20)
        Me.RBSoundON.Name = "RBSoundON"
        Me.RBSoundON.Size = New System.Drawing.Size(79, 19)
        Me.RBSoundON.TabIndex = 1
        Me.RBSoundON.TabStop = True
        Me.RBSoundON.Text = "Sound On"
        Me.ToolTip1.SetToolTip(Me.RBSoundON, "Click to turn card sounds on")
        Me.RBSoundON.UseVisualStyleBackColor = True
        '
        'RBSoundOff
        '
        Me.RBSoundOff.AutoSize = True
        Me.RBSoundOff.Location = New System.Drawing.Point(19, 43)
        Me.RBSoundOff.Name = "RBSoundOff"
        Me.RBSoundOff.Size = New System.Drawing.Size(80, 19)
        Me.RBSoundOff.TabIndex = 0
        Me.RBSoundOff.TabStop = True
        Me.RBSoundOff.Text = "Sound Off" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip1.SetToolTip(Me.RBSoundOff, "Click to turn card sounds off")
        Me.RBSoundOff.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Moccasin
        Me.GroupBox2.Controls.Add(Me.RBAniOn)
        Me.GroupBox2.Controls.Add(Me.RBAniOff)
        Me.GroupBox2.Font = New System.Drawing.Font("Times New Roman", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(229, 271)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(148, 68)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Animation on or off?"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "Turn card movement off or on")
        '
        'RBAniOn
        '
        Me.RBAniOn.AutoSize = True
        Me.RBAniOn.Location = New System.Drawing.Point(19, 20)
        Me.RBAniOn.Name = "RBAniOn"
        Me.RBAniOn.Size = New System.Drawing.Size(101, 19)
        Me.RBAniOn.TabIndex = 1
        Me.RBAniOn.TabStop = True
        Me.RBAniOn.Text = "Animation On"
        Me.ToolTip1.SetToolTip(Me.RBAniOn, "Click to turn on movement of cards")
        Me.RBAniOn.UseVisualStyleBackColor = True
        '
        'RBAniOff
        '
        Me.RBAniOff.AutoSize = True
        Me.RBAniOff.Location = New System.Drawing.Point(19, 43)
        Me.RBAniOff.Name = "RBAniOff"
        Me.RBAniOff.Size = New System.Drawing.Size(102, 19)
        Me.RBAniOff.TabIndex = 0
        Me.RBAniOff.TabStop = True
        Me.RBAniOff.Text = "Animation Off"
        Me.ToolTip1.SetToolTip(Me.RBAniOff, "Click to turn off movement of card")
        Me.RBAniOff.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'OptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(475, 446)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.OptionsOK)
        Me.Controls.Add(Me.OptionsCancel)
        Me.Controls.Add(Me.EastNameTxtBox)
        Me.Controls.Add(Me.WestNameTxtBox)
        Me.Controls.Add(Me.PartnerNameTxtBox)
        Me.Controls.Add(Me.PlayerNameTxtBox)
        Me.Controls.Add(Me.EastNameLabel)
        Me.Controls.Add(Me.WestNameLabel)
        Me.Controls.Add(Me.PartnerNameLabel)
        Me.Controls.Add(Me.playerNameLabel)
        Me.Controls.Add(Me.optionsLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "OptionsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simply Euchre Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents optionsLabel As System.Windows.Forms.Label
    Private WithEvents playerNameLabel As System.Windows.Forms.Label
    Friend WithEvents PlayerNameTxtBox As System.Windows.Forms.TextBox
    Private WithEvents PartnerNameLabel As System.Windows.Forms.Label
    Private WithEvents WestNameLabel As System.Windows.Forms.Label
    Private WithEvents EastNameLabel As System.Windows.Forms.Label
    Friend WithEvents PartnerNameTxtBox As System.Windows.Forms.TextBox
    Friend WithEvents WestNameTxtBox As System.Windows.Forms.TextBox
    Friend WithEvents EastNameTxtBox As System.Windows.Forms.TextBox
    Friend WithEvents OptionsCancel As System.Windows.Forms.Button
    Friend WithEvents OptionsOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBSoundON As System.Windows.Forms.RadioButton
    Friend WithEvents RBSoundOff As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RBAniOn As System.Windows.Forms.RadioButton
    Friend WithEvents RBAniOff As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
