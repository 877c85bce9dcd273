<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EBTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBTable))
        Me.JD = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.LblStart = New System.Windows.Forms.Label()
        Me.EBOptions = New System.Windows.Forms.Button()
        Me.EBNewGame = New System.Windows.Forms.Button()
        Me.EBExit = New System.Windows.Forms.Button()
        Me.HelpBtn = New System.Windows.Forms.Button()
        Me.LblStartNotice = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.JD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JD
        '
        Me.JD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.JD.Image = Global.EuchreII.My.Resources.Resources.DJ
        Me.JD.Location = New System.Drawing.Point(96, 127)
        Me.JD.Name = "JD"
        Me.JD.Size = New System.Drawing.Size(72, 96)
        Me.JD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.JD.TabIndex = 0
        Me.JD.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = Global.EuchreII.My.Resources.Resources.HJ
        Me.PictureBox1.Location = New System.Drawing.Point(606, 127)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Image = Global.EuchreII.My.Resources.Resources.CJ
        Me.PictureBox2.Location = New System.Drawing.Point(96, 460)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(72, 96)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Image = Global.EuchreII.My.Resources.Resources.SJ
        Me.PictureBox3.Location = New System.Drawing.Point(615, 460)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(72, 96)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'LblStart
        '
        Me.LblStart.AutoSize = True
        Me.LblStart.BackColor = System.Drawing.Color.Firebrick
        Me.LblStart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblStart.Font = New System.Drawing.Font("Segoe Print", 72.0!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                    Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStart.ForeColor = System.Drawing.Color.PeachPuff
        Me.LblStart.Location = New System.Drawing.Point(0, 238)
        Me.LblStart.Name = "LblStart"
        Me.LblStart.Size = New System.Drawing.Size(773, 172)
        Me.LblStart.TabIndex = 4
        Me.LblStart.Text = "Simply Euchre"
        '
        'EBOptions
        '
        Me.EBOptions.BackColor = System.Drawing.Color.Maroon
        Me.EBOptions.Font = New System.Drawing.Font("Verdana", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EBOptions.ForeColor = System.Drawing.Color.GreenYellow
        Me.EBOptions.Image = Global.EuchreII.My.Resources.Resources.BtnOptions
        Me.EBOptions.Location = New System.Drawing.Point(322, 438)
        Me.EBOptions.Name = "EBOptions"
        Me.EBOptions.Size = New System.Drawing.Size(111, 57)
        Me.EBOptions.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.EBOptions, "Check out all the options")
        Me.EBOptions.UseVisualStyleBackColor = False
        '
        'EBNewGame
        '
        Me.EBNewGame.BackColor = System.Drawing.Color.Maroon
        Me.EBNewGame.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EBNewGame.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.EBNewGame.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.EBNewGame.Font = New System.Drawing.Font("Verdana", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EBNewGame.ForeColor = System.Drawing.Color.GreenYellow
        Me.EBNewGame.Image = Global.EuchreII.My.Resources.Resources.BtnNewGame
        Me.EBNewGame.Location = New System.Drawing.Point(322, 150)
        Me.EBNewGame.Name = "EBNewGame"
        Me.EBNewGame.Size = New System.Drawing.Size(98, 59)
        Me.EBNewGame.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.EBNewGame, "Jump right in and start playing")
        Me.EBNewGame.UseVisualStyleBackColor = False
        '
        'EBExit
        '
        Me.EBExit.BackColor = System.Drawing.Color.Maroon
        Me.EBExit.Font = New System.Drawing.Font("Verdana", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EBExit.ForeColor = System.Drawing.Color.GreenYellow
        Me.EBExit.Image = Global.EuchreII.My.Resources.Resources.BtnExit
        Me.EBExit.Location = New System.Drawing.Point(322, 514)
        Me.EBExit.Name = "EBExit"
        Me.EBExit.Size = New System.Drawing.Size(111, 54)
        Me.EBExit.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.EBExit, "Only click to leave the game")
        Me.EBExit.UseVisualStyleBackColor = False
        '
        'HelpBtn
        '
        Me.HelpBtn.BackColor = System.Drawing.Color.Maroon
        Me.HelpBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.HelpBtn.Font = New System.Drawing.Font("Verdana", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpBtn.ForeColor = System.Drawing.Color.GreenYellow
        Me.HelpBtn.Image = Global.EuchreII.My.Resources.Resources.BtnHelp
        Me.HelpBtn.Location = New System.Drawing.Point(322, 74)
        Me.HelpBtn.Name = "HelpBtn"
        Me.HelpBtn.Size = New System.Drawing.Size(98, 48)
        Me.HelpBtn.TabIndex = 8
        Me.HelpBtn.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip1.SetToolTip(Me.HelpBtn, "Have a look at the help file")
        Me.HelpBtn.UseVisualStyleBackColor = False
        '
        'LblStartNotice
        '
        Me.LblStartNotice.BackColor = System.Drawing.Color.Firebrick
        Me.LblStartNotice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblStartNotice.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStartNotice.ForeColor = System.Drawing.Color.PeachPuff
        Me.LblStartNotice.Location = New System.Drawing.Point(0, 0)
        Me.LblStartNotice.Name = "LblStartNotice"
        Me.LblStartNotice.Size = New System.Drawing.Size(736, 60)
        Me.LblStartNotice.TabIndex = 9
        Me.LblStartNotice.Text = resources.GetString("LblStartNotice.Text")
        Me.LblStartNotice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'EBTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.EBNewGame
        Me.ClientSize = New System.Drawing.Size(775, 576)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblStartNotice)
        Me.Controls.Add(Me.HelpBtn)
        Me.Controls.Add(Me.EBExit)
        Me.Controls.Add(Me.EBNewGame)
        Me.Controls.Add(Me.EBOptions)
        Me.Controls.Add(Me.LblStart)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.JD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EBTable"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simply Euchre"
        CType(Me.JD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents JD As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents LblStart As System.Windows.Forms.Label
    Friend WithEvents EBOptions As System.Windows.Forms.Button
    Friend WithEvents EBNewGame As System.Windows.Forms.Button
    Friend WithEvents EBExit As System.Windows.Forms.Button
    Friend WithEvents HelpBtn As System.Windows.Forms.Button
    Friend WithEvents LblStartNotice As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
