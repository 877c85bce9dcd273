<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Table
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents CmdNextTrick As System.Windows.Forms.Button
    Friend WithEvents lblWname As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PlayF2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewGameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpF1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BidEuchreHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GameStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewGamesOneAndLostToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EraseGameStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusArea As System.Windows.Forms.RichTextBox
    Friend WithEvents LblLeadDealW As System.Windows.Forms.Label
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents LblLeadDealN As System.Windows.Forms.Label
    Friend WithEvents LblEName As System.Windows.Forms.Label
    Friend WithEvents LblLeadDealE As System.Windows.Forms.Label
    Friend WithEvents TheirTricks As System.Windows.Forms.Label
    Friend WithEvents GroupBoxTheirScore As System.Windows.Forms.GroupBox
    Friend WithEvents TheirScore10 As System.Windows.Forms.Label
    Friend WithEvents TheirScore9 As System.Windows.Forms.Label
    Friend WithEvents TheirScore8 As System.Windows.Forms.Label
    Friend WithEvents TheirScore7 As System.Windows.Forms.Label
    Friend WithEvents TheirScore6 As System.Windows.Forms.Label
    Friend WithEvents TheirScore5 As System.Windows.Forms.Label
    Friend WithEvents TheirScore4 As System.Windows.Forms.Label
    Friend WithEvents TheirScore3 As System.Windows.Forms.Label
    Friend WithEvents TheirScore2 As System.Windows.Forms.Label
    Friend WithEvents TheirScore1 As System.Windows.Forms.Label
    Friend WithEvents YourTricks As System.Windows.Forms.Label
    Friend WithEvents GroupBoxYourScore As System.Windows.Forms.GroupBox
    Friend WithEvents YourScore10 As System.Windows.Forms.Label
    Friend WithEvents YourScore9 As System.Windows.Forms.Label
    Friend WithEvents YourScore8 As System.Windows.Forms.Label
    Friend WithEvents YourScore7 As System.Windows.Forms.Label
    Friend WithEvents YourScore6 As System.Windows.Forms.Label
    Friend WithEvents YourScore5 As System.Windows.Forms.Label
    Friend WithEvents YourScore4 As System.Windows.Forms.Label
    Friend WithEvents YourScore3 As System.Windows.Forms.Label
    Friend WithEvents YourScore2 As System.Windows.Forms.Label
    Friend WithEvents YourScore1 As System.Windows.Forms.Label
    Friend WithEvents LblSname As System.Windows.Forms.Label
    Friend WithEvents LblLeadDealS As System.Windows.Forms.Label
    Friend WithEvents BtnPickItUpS As System.Windows.Forms.Button
    Friend WithEvents BtnPassS As System.Windows.Forms.Button
    Friend WithEvents LblRndNumber As System.Windows.Forms.Label
    Friend WithEvents LblNorthTrumps As System.Windows.Forms.Label
    Friend WithEvents LblEastTrumps As System.Windows.Forms.Label
    Friend WithEvents LblSouthTrumps As System.Windows.Forms.Label
    Friend WithEvents LblWestTrumps As System.Windows.Forms.Label
    Friend WithEvents LblETricks As System.Windows.Forms.Label
    Friend WithEvents LblWTricks As System.Windows.Forms.Label
    Friend WithEvents LblPTricks As System.Windows.Forms.Label
    Friend WithEvents LblNTricks As System.Windows.Forms.Label
    Friend WithEvents BidBox As System.Windows.Forms.GroupBox
    Friend WithEvents BtnMakeBid As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RBClubs As System.Windows.Forms.RadioButton
    Friend WithEvents RBPass As System.Windows.Forms.RadioButton
    Friend WithEvents RBHearts As System.Windows.Forms.RadioButton
    Friend WithEvents RBSpades As System.Windows.Forms.RadioButton
    Friend WithEvents RBDiamonds As System.Windows.Forms.RadioButton
    Friend WithEvents LblPInstruct As System.Windows.Forms.Label

End Class
