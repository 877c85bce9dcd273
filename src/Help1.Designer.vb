<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help1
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
        Me.RulesText = New System.Windows.Forms.TextBox()
        Me.CloseHelp = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RulesText
        '
        Me.RulesText.BackColor = System.Drawing.Color.DarkBlue
        Me.RulesText.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RulesText.ForeColor = System.Drawing.Color.Cyan
        Me.RulesText.Location = New System.Drawing.Point(12, 12)
        Me.RulesText.Multiline = True
        Me.RulesText.Name = "RulesText"
        Me.RulesText.ReadOnly = True
        Me.RulesText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RulesText.Size = New System.Drawing.Size(560, 400)
        Me.RulesText.TabIndex = 1
        Me.RulesText.TabStop = False
        Me.RulesText.Text = "HOW SIMPLY EUCHRE IS PLAYED" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "The deck: 24 cards, the nine, ten, jack, queen, king and ace of each suit." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "The players: you sit South with your partner North; West and East play against you." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "The dealer: cards are turned to each seat in turn until a jack shows. That seat deals, and the seat after the dealer bids and leads first. Each player gets five cards in packets of two and three, and one card is turned up." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "First round: starting after the dealer, each player may order up the turned-up card's suit as trumps (Pick It Up) or pass. When it is ordered up, the dealer takes the up-card and drops one card from the hand." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "Second round: if all pass, the up-card is turned down and each player may name another suit as trumps or pass. If everybody passes again, the dealer must name a suit." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "The bowers: the jack of trumps (right bower) is the highest card. The other jack of the same colour (left bower) is next and counts as a trump. Then come ace, king, queen, ten and nine of trumps." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "Play: the leader may play any card. The others must follow the suit led if they can; otherwise they may play any card. The highest card of the suit led wins the trick unless a trump is played, when the highest trump wins. The winner leads the next trick." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "Scoring: the team that made trumps scores 1 point for 3 or 4 tricks and 2 points for all five. If they take fewer than 3 tricks they are euchred, and the other team scores 2 points." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                    "The first team to reach 10 points wins the game."
        '
        'CloseHelp
        '
        Me.CloseHelp.BackColor = System.Drawing.Color.Gold
        Me.CloseHelp.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseHelp.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseHelp.Location = New System.Drawing.Point(483, 424)
        Me.CloseHelp.Name = "CloseHelp"
        Me.CloseHelp.Size = New System.Drawing.Size(89, 27)
        Me.CloseHelp.TabIndex = 0
        Me.CloseHelp.Text = "&Close"
        Me.CloseHelp.UseVisualStyleBackColor = False
        '
        'Help1
        '
        Me.AcceptButton = Me.CloseHelp
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGreen
        Me.CancelButton = Me.CloseHelp
        Me.ClientSize = New System.Drawing.Size(584, 463)
        Me.Controls.Add(Me.CloseHelp)
        Me.Controls.Add(Me.RulesText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Help1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simply Euchre Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RulesText As System.Windows.Forms.TextBox
    Friend WithEvents CloseHelp As System.Windows.Forms.Button
End Class
