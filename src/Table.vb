' Menu handlers, startup, background painting and a scrolling status log for the euchre card table
' form. On load it greets the player in the status area, calls InitializeCards, resets the round
' counter and name labels from My.Settings, then builds 24 hidden face-down card picture boxes
' through SortPlacePack. Cards are dealt only through DealTheCards, which the New Game menu item
' calls. The win counts NGWYou and NGWThem persist in My.Settings; one menu item shows them and
' another zeroes them.
Imports System.Drawing.Drawing2D
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    Private Sub EraseGameStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EraseGameStatisticsToolStripMenuItem.Click
        Dim answer As DialogResult = MessageBox.Show(My.Settings.PlayersName & " are you sure you want to erase all the statistics?", "Confirm delete.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        Select Case answer

            Case DialogResult.Yes
                ' The counts are zeroed and saved at once, so the reset persists across sessions.
                My.Settings.NGWYou = 0
                My.Settings.NGWThem = 0
                My.Settings.Save()
            Case DialogResult.No
                Exit Sub
        End Select
    End Sub

    Private Sub ViewGamesOneAndLostToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewGamesOneAndLostToolStripMenuItem.Click
        MessageBox.Show(My.Settings.PlayersName & " you have won " & My.Settings.NGWYou & " against their team's games won " & My.Settings.NGWThem & ".", "Statistics of Games Won or Lost", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        OptionsForm.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub BidEuchreHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BidEuchreHelpToolStripMenuItem.Click
        Help1.ShowDialog()
    End Sub

    ''' <summary>
    ''' The caret is moved to the end and scrolled before the line breaks are added. For example,
    ''' UpdateStatus("Hi", 2) appends "Hi" followed by two CrLf pairs. A WhiteSpace of zero or less
    ''' adds no breaks.
    ''' </summary>
    Private Sub UpdateStatus(ByVal [s] As String, Optional ByVal WhiteSpace As Integer = 1)
        StatusArea.AppendText([s])
        StatusArea.SelectionStart = Len(StatusArea.Text)
        StatusArea.ScrollToCaret()
        If WhiteSpace > 0 Then
            For i As Integer = 1 To WhiteSpace
                StatusArea.AppendText(vbCrLf)
            Next
        End If
        ' Update forces an immediate repaint, so the message shows even while a long operation
        ' runs on the UI thread.
        StatusArea.Update()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closing raises FormClosing, so the Exit menu item also goes through the leave-game
        ' confirmation.
        Me.Close()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim gr As Graphics = e.Graphics
        Using lgBrush As New LinearGradientBrush( _
            New Point(0, 0), New Point(Me.Width, 23), Color.DarkGreen, Color.MediumSpringGreen)
            gr.FillRectangle(lgBrush, Me.ClientRectangle)
        End Using
    End Sub

    Private Sub Table_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim answer As DialogResult = MessageBox.Show(My.Settings.PlayersName & " are you sure you want to leave the game?", "Confirm leave game.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        Select Case answer

            Case DialogResult.Yes
                End
            Case DialogResult.No
                ' Cancelling keeps the form open.
                e.Cancel = True

        End Select
    End Sub

    Private Sub Table_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateStatus(My.Settings.PlayersName & " Welcome to a new session of Simply Euchre. Cards are shuffled. Press F2 or use menu to deal.", 1)
        'Initialize card array and sort
        InitializeCards()

        HandNumber = 0
        ' With HandNumber reset to 0 this label reads "Round No. 0".
        LblRndNumber.Text = "Round No. " & HandNumber

        'Set the textbox label to the player's name
        LblSname.Text = My.Settings.PlayersName
        'Assign names to player labels at beginning of new session
        LblName.Text = My.Settings.PartnerName
        lblWname.Text = My.Settings.WestName
        LblEName.Text = My.Settings.EastName

        'Place the cards face down in a deck on the table and assign pointers to picture boxes.
        SortPlacePack()

    End Sub

    ''' <summary>
    ''' Slots 1 to 24 of Cards and TheCards are filled, so those arrays must already exist with room
    ''' for index 24, and Cards must already be initialized by InitializeCards.
    ''' </summary>
    Sub SortPlacePack()
        For i As Integer = 1 To 24
            ' Card is a shared field that is reassigned on every pass, so only TheCards keeps a
            ' reference to each box.
            Card = New PictureBox()

            Cards(i).Position = CardWhere.TheDeck
            Card.Image = My.Resources.CardBack
            Card.Size = New Size(71, 96)
            'set tag to magic card
            Card.Tag = [i]

            'set parent of picturebox to the Table form
            Card.Parent = Me

            'Add to list of PictureBoxes.
            'This is where the card gets flipped if it's number is a match
            'this procedure is assigned in Table form.
            AddHandler Card.Click, AddressOf card_Click

            TheCards(i) = Card
            ' Boxes stay hidden until dealing shows them.
            TheCards(i).Visible = False
        Next
    End Sub

    Private Sub NewGameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewGameToolStripMenuItem.Click
        DealTheCards()
    End Sub
End Class
