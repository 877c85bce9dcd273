' Part of the Table form that handles the human South player's input during a Euchre hand and
' scores tricks and hands. Bid buttons and card clicks work mainly by setting shared state:
' PlayerPickUp, Maker, Trumps, the four trick slots (StartCard to FourthCard), and flags such as
' PlayerHasBid, PlayerHasPlayed and ActionCompleted. The Carry On button animates a finished trick
' toward its winner, then clears the slots for the next trick. GetTrickScores credits the trick
' winner and makes that player the next leader. GetGameScoresShowTricks turns team tricks into
' game points, ends the game at 10, or deals another hand.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two modes. While the dealer is being chosen it only hides itself and sets
    ''' ActionCompleted. Otherwise it animates the completed trick. DelayMS is raised by 150 so the
    ''' animation runs slower, and it is put back at the end of the trick path.
    ''' </summary>
    Private Sub CmdNextTrick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNextTrick.Click
        DelayMS = My.Settings.Speed + 150
        ' Clears the highest-card value so the next trick starts comparing from zero.
        HighestCardPlayedSoFar = 0
        'When new hand being dealt, we first get the dealer
        If GettingDealer Then
            CmdNextTrick.Visible = False
            ActionCompleted = True
            'Stop getting dealer cards
            GettingDealer = False
            Exit Sub
        End If

        'Turn each card face down and show players wil card backs face down.
        TheCards(StartCard).Image = My.Resources.CardBack
        ' Each card is turned face down with a pause in between, so the player sees them flip one
        ' at a time.
        PauseIt()
        TheCards(SecondCard).Image = My.Resources.CardBack
        PauseIt()
        TheCards(ThirdCard).Image = My.Resources.CardBack
        PauseIt()
        TheCards(FourthCard).Image = My.Resources.CardBack
        PauseIt()

        'Slowly move the four cards back to deck to show players a Winning trick..

        TheCards(StartCard).Location = New Point(339, 238)
        ' Every card first gathers at the central pile point. Only StartCard then travels on
        ' toward the winner, standing in for the whole trick.
        PauseIt()

        ' The other three cards are hidden at the pile. Update repaints each one at once, because
        ' this handler keeps running and pausing before the form would repaint by itself.
        TheCards(SecondCard).Location = New Point(339, 238)
        TheCards(SecondCard).Visible = False
        TheCards(SecondCard).Update()

        TheCards(ThirdCard).Location = New Point(339, 238)
        TheCards(ThirdCard).Visible = False
        TheCards(ThirdCard).Update()

        TheCards(FourthCard).Location = New Point(339, 238)
        TheCards(FourthCard).Visible = False
        TheCards(FourthCard).Update()

        ' Moves StartCard in two steps toward the winner's seat, then hides it. The winner is
        ' cleared to NoPlayer so it does not carry over into the next trick. If no winner is set,
        ' StartCard stays visible at the pile.
        If PlayerHighestCardPlayed = Players.West Then
            TheCards(StartCard).Location = New Point(190, 222)
            PauseIt()
            TheCards(StartCard).Location = New Point(76, 156)
            PauseIt()
            TheCards(StartCard).Visible = False
            PlayerHighestCardPlayed = Players.NoPlayer
        ElseIf PlayerHighestCardPlayed = Players.North Then
            TheCards(StartCard).Location = New Point(327, 123)
            PauseIt()
            TheCards(StartCard).Location = New Point(284, 51)
            PauseIt()
            TheCards(StartCard).Visible = False
            PlayerHighestCardPlayed = Players.NoPlayer
        ElseIf PlayerHighestCardPlayed = Players.East Then
            TheCards(StartCard).Location = New Point(528, 238)
            PauseIt()
            TheCards(StartCard).Location = New Point(639, 227)
            PauseIt()
            TheCards(StartCard).Visible = False
            PlayerHighestCardPlayed = Players.NoPlayer
        ElseIf PlayerHighestCardPlayed = Players.South Then
            TheCards(StartCard).Location = New Point(330, 550)
            PauseIt()
            TheCards(StartCard).Location = New Point(270, 500)
            PauseIt()
            TheCards(StartCard).Visible = False
            PlayerHighestCardPlayed = Players.NoPlayer
        End If

        'Set all four to eliminated
        Cards(StartCard).CardPlayed = True
        ' Marks all four cards as played so they are out of the rest of the hand.
        Cards(SecondCard).CardPlayed = True
        Cards(ThirdCard).CardPlayed = True
        Cards(FourthCard).CardPlayed = True

        'Reset card locations
        StartCard = 0
        ' Zero marks an empty slot. The deck indices scanned in PlayerHasStartSuit run from 1 to
        ' 24, so 0 is never a real card.
        SecondCard = 0
        ThirdCard = 0
        FourthCard = 0

        'Action completed to allow sub to continue.
        ActionCompleted = True
        'Block this botton until needed again.
        CmdNextTrick.Visible = False
        ' Puts back the normal delay that was raised at the start of this handler.
        DelayMS = My.Settings.Speed
    End Sub

    ''' <summary>
    ''' First-round "pick it up" from South. Index 1 of PlayerPickUp and Maker is South's slot,
    ''' which also stands for South's team when the hand is scored. Hiding both buttons stops a
    ''' second bid.
    ''' </summary>
    Private Sub BtnPickItUpS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPickItUpS.Click
        PlayerPickUp(1) = True
        LblSname.Text = My.Settings.PlayersName & " Pick Up"
        UpdateStatus(My.Settings.PlayersName & " says 'Pick it Up.", 1)
        Maker(1) = True
        BtnPassS.Visible = False
        BtnPickItUpS.Visible = False
        PlayerHasBid = True
    End Sub

    ''' <summary>
    ''' First-round pass. Maker is left untouched, so South's team is not marked as maker.
    ''' </summary>
    Private Sub BtnPassS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPassS.Click
        PlayerPickUp(1) = False
        BtnPassS.Visible = False
        BtnPickItUpS.Visible = False
        LblSname.Text = My.Settings.PlayersName & " I Pass."
        UpdateStatus(My.Settings.PlayersName & " has Passed in first round.", 1)
        PlayerHasBid = True
    End Sub

    ''' <summary>
    ''' Scans all 24 cards for one that Who still holds in StartSuit, stopping at the first match.
    ''' Played cards are moved to TheDeck, so they no longer count. Position is compared directly
    ''' with a Players value, so this relies on each player's value matching that player's hand
    ''' position value.
    ''' </summary>
    Private Function PlayerHasStartSuit(ByVal Who As Players) As Boolean
        Dim PlayerHasSuit As Boolean = False
        For x As Int16 = 1 To 24 Step 1
            If Cards(x).Position = Who Then
                If Cards(x).TheSuit = StartSuit Then
                    PlayerHasSuit = True
                    Exit For
                End If
            End If
        Next
        Return PlayerHasSuit
    End Function
    ''' <summary>
    ''' Enforces the follow-suit rule for South. The leader may play anything, and a card of the led
    ''' suit is always allowed. Otherwise a card is allowed only when South holds nothing of
    ''' StartSuit. Example: Hearts led, South holds a heart and clicks a spade, so it returns False
    ''' and shows the instruction.
    ''' </summary>
    Private Function Validate_PlayerCard(ByVal TheIndex As Int16) As Boolean
        If PlayerLeading = Players.South Then
            Return True
        End If
        If Cards(TheIndex).TheSuit = StartSuit Then
            Return True
        End If

        If PlayerHasStartSuit(Players.South) Then
            If Not Cards(TheIndex).TheSuit = StartSuit Then
                LblPInstruct.Text = My.Settings.PlayersName & " sorry, you have card of start suit and must play it."
                Return False
            End If
        Else
            Return True
        End If
        MsgBox(" if you are here then something is wrong")
        Return False
    End Function
    ''' <summary>
    ''' Handles a click on any card picture, using the card's Tag as its index into Cards. It either
    ''' completes the dealer's exchange or plays the card into South's slot of the current trick.
    ''' </summary>
    Private Sub card_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Clicks are ignored unless it is South's turn.
        If PlayersTurn = False Then
            Exit Sub
        End If
        Dim ID As Int16 = CInt(sender.Tag)
        InitializeCards()
        'Player clicks on West, North or East cards
        If Cards(ID).Position = CardWhere.HandW Or GameStarted = False Or Cards(ID).Position = CardWhere.HandN Or Cards(ID).Position = CardWhere.HandE Then
            Exit Sub
        End If
        ' In exchange mode the clicked card is handed to PickUpTrumpAndDrop. The exchange counts
        ' as South's bid action and ends South's turn.
        If Me.PlayerToExchange Then
            'Player Pick Up and Drop
            PickUpTrumpAndDrop(Players.South, ID)
            PlayerHasBid = True
            PlayersTurn = False
            LblPInstruct.Text = ""
        Else
            'If player with lead, set start card and suit
            SortHand(Players.South)

            ' Only a card still in South's hand can be played. Cards already played sit in TheDeck
            ' and fall through here with no effect.
            If Cards(ID).Position = CardWhere.HandS Then
                LblSname.Text = My.Settings.PlayersName
                If Validate_PlayerCard(ID) Then
                    ' The slot the card fills depends on South's place in this trick's order. The
                    ' slot number (1 to 4) is passed to PlayTheCard. When South leads, StartSuit
                    ' is also set here, and Validate_PlayerCard uses it for everyone who follows.
                    If Me.PlayerLeading = Players.South Then
                        StartCard = ID
                        StartSuit = Cards(ID).TheSuit
                        Cards(ID).CardPlayed = True
                        ' Moving the card to TheDeck takes it out of the hand checks, so it cannot
                        ' be clicked again or counted as held.
                        Cards(ID).Position = CardWhere.TheDeck
                        PlayTheCard(Players.South, ID, 1)
                        LblLeadDealS.Text = "LEADING"
                        LblLeadDealS.Visible = True
                        LblLeadDealN.Visible = False
                        LblLeadDealW.Visible = False
                        LblLeadDealE.Visible = False
                        PlayerHasPlayed = True
                        Exit Sub
                    ElseIf Me.PlayingSecond = Players.South Then
                        SecondCard = ID
                        SecondSuit = Cards(ID).TheSuit
                        Cards(ID).CardPlayed = True
                        Cards(ID).Position = CardWhere.TheDeck
                        PlayTheCard(Players.South, ID, 2)
                        PlayerHasPlayed = True
                        Exit Sub
                    ElseIf Me.PlayingThird = Players.South Then
                        ThirdCard = ID
                        ThirdSuit = Cards(ID).TheSuit
                        Cards(ID).CardPlayed = True
                        Cards(ID).Position = CardWhere.TheDeck
                        PlayTheCard(Players.South, ID, 3)
                        PlayerHasPlayed = True
                        Exit Sub
                    ElseIf Me.PlayingFourth = Players.South Then
                        FourthCard = ID
                        FourthSuit = Cards(ID).TheSuit
                        Cards(ID).CardPlayed = True
                        Cards(ID).Position = CardWhere.TheDeck
                        PlayTheCard(Players.South, ID, 4)
                        PlayerHasPlayed = True
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Second-round bid from the radio-button box. The chosen suit becomes trump and South's team
    ''' becomes maker, or South passes.
    ''' </summary>
    Private Sub BtnMakeBid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMakeBid.Click
        ' When South is dealer, passing is refused and the box stays open until a suit is chosen.
        If Dealer = Players.South Then
            'If we are passing and are the dealer then must choose a suit
            If RBPass.Checked Then
                MessageBox.Show(My.Settings.PlayersName & " sorry, you cannot pass and must name a trump suit as Dealer as all others have passed on second round.", "Must make Trumps", MessageBoxButtons.OK, MessageBoxIcon.Information)
                RBPass.Checked = False  ' must choose a suit
                Exit Sub
            End If
        End If
        ' At least one option must be checked before the bid is accepted.
        If Not RBDiamonds.Checked And Not RBHearts.Checked And Not RBSpades.Checked And Not RBClubs.Checked And Not RBPass.Checked Then
            MessageBox.Show(My.Settings.PlayersName & " you must either choose a Trump suit or Pass before clicking here.", "No Choice Made.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' A pass clears every option and re-enables all four suits, so the box starts clean the
        ' next time it is shown.
        If RBPass.Checked Then
            PlayerHasBid = True ' PASS
            LblSname.Text = My.Settings.PlayersName & " PASS 2"
            UpdateStatus(My.Settings.PlayersName & " has passed 2nd round.", 1)
            BidBox.Visible = False
            RBDiamonds.Checked = False
            RBSpades.Checked = False
            RBHearts.Checked = False
            RBClubs.Checked = False
            RBPass.Checked = False
            RBDiamonds.Enabled = True
            RBSpades.Enabled = True
            RBHearts.Enabled = True
            RBClubs.Enabled = True
            PauseIt()
            Exit Sub
        End If
        ' Each suit branch sets Trumps, clears ProposedTrump, shows the matching trump image
        ' beside South and marks South's team as maker.
        If RBDiamonds.Checked Then
            UpdateStatus(My.Settings.PlayersName & " made Diamonds Trumps.", 1)
            Trumps = Suits.Diamonds
            ProposedTrump = Suits.NoSuit
            LblSouthTrumps.Image = My.Resources.DiamondsBig
            LblSouthTrumps.Visible = True
            Maker(1) = True
            PauseIt()
        End If
        If RBSpades.Checked Then
            UpdateStatus(My.Settings.PlayersName & " made Spades Trumps.", 1)
            Trumps = Suits.Spades
            ProposedTrump = Suits.NoSuit
            LblSouthTrumps.Image = My.Resources.SpadesBig
            LblSouthTrumps.Visible = True
            Maker(1) = True
            PauseIt()
        End If
        If RBHearts.Checked Then
            UpdateStatus(My.Settings.PlayersName & " made Hearts Trumps.", 1)
            Trumps = Suits.Hearts
            ProposedTrump = Suits.NoSuit
            LblSouthTrumps.Image = My.Resources.HeartsBig
            LblSouthTrumps.Visible = True
            Maker(1) = True
            PauseIt()
        End If
        If RBClubs.Checked Then
            UpdateStatus(My.Settings.PlayersName & " made Clubs Trumps.", 1)
            Trumps = Suits.Clubs
            ProposedTrump = Suits.NoSuit
            LblSouthTrumps.Image = My.Resources.ClubsBig
            LblSouthTrumps.Visible = True
            Maker(1) = True
            PauseIt()
        End If
        ' Resets the box the same way the pass branch does, then signals that South has bid.
        RBHearts.Checked = False
        RBSpades.Checked = False
        RBDiamonds.Checked = False
        RBClubs.Checked = False
        RBPass.Checked = False
        RBDiamonds.Enabled = True
        RBSpades.Enabled = True
        RBHearts.Enabled = True
        RBClubs.Enabled = True
        BidBox.Visible = False
        PlayerHasBid = True
        LblPInstruct.Text = ""
    End Sub

    ''' <summary>
    ''' Credits the trick to the winner held in PlayerHighestCardPlayed (1 South, 2 West, 3 North, 4
    ''' East) and makes that player the next leader. It then rebuilds the team totals: South with
    ''' North, and West with East. Example: South 2 and North 1 give Your Tricks 3.
    ''' </summary>
    Private Sub GetTrickScores()
        If PlayerHighestCardPlayed = Players.South Then
            Tricks(1) += 1
            LblPTricks.Text = "Tricks: " & Tricks(1)
            PlayerLeading = Players.South
            UpdateStatus(My.Settings.PlayersName & " won that trick. Click 'Carry On'.", 1)
        End If
        If PlayerHighestCardPlayed = Players.West Then
            Tricks(2) += 1
            LblWTricks.Text = "Tricks: " & Tricks(2)
            PlayerLeading = Players.West
            UpdateStatus(My.Settings.WestName & " won that trick. Click 'Carry On'.", 1)
        End If

        If PlayerHighestCardPlayed = Players.North Then
            Tricks(3) += 1
            LblNTricks.Text = "Tricks: " & Tricks(3)
            PlayerLeading = Players.North
            UpdateStatus(My.Settings.PartnerName & " won that trick. Click 'Carry On'.", 1)
        End If
        If PlayerHighestCardPlayed = Players.East Then
            Tricks(4) += 1
            LblETricks.Text = "Tricks: " & Tricks(4)
            PlayerLeading = Players.East
            UpdateStatus(My.Settings.EastName & " won that trick. Click 'Carry On'.", 1)
        End If
        TeamTricks(1) = Tricks(1) + Tricks(3)
        TeamTricks(2) = Tricks(2) + Tricks(4)

        YourTricks.Text = "Your Tricks: " & TeamTricks(1)
        TheirTricks.Text = "Their Tricks: " & TeamTricks(2)
    End Sub
    ''' <summary>
    ''' Records an opposition game win in the saved settings and plays the losing sound. Yes deals a
    ''' new game. No closes the form, and End stops the program.
    ''' </summary>
    Private Sub AnnounceLoseOPlayer()
        My.Settings.NGWThem += 1
        My.Settings.Save()
        GameStarted = False
        UhOh()
        Dim reply As DialogResult = MessageBox.Show(My.Settings.PlayersName & " unfortunately the opposition won that game and their win has been recorded under statistics. Play another game?", "Oh Dear!.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Select Case reply
            Case DialogResult.Yes
                GameStarted = False
                DealTheCards()
            Case DialogResult.No
                Me.Close()
                End
        End Select
    End Sub
    ''' <summary>
    ''' Mirror of the loss path. It records a win for the player in the saved settings, then either
    ''' deals again or exits.
    ''' </summary>
    Private Sub AnnounceWinPlayer()
        My.Settings.NGWYou += 1
        My.Settings.Save()
        GameStarted = False
        Applause()
        Dim reply As DialogResult = MessageBox.Show(My.Settings.PlayersName & " well done, you won that game and win has been recorded under statistics. Play another game?", "Congratulations.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Select Case reply
            Case DialogResult.Yes
                GameStarted = False
                DealTheCards()
            Case DialogResult.No
                Me.Close()
                End
        End Select
    End Sub
    ''' <summary>
    ''' Scores a finished hand for whichever team is marked as maker. The makers get 1 point for 3
    ''' or 4 tricks and 2 points for all 5. With fewer than 3 tricks they are Euchred and the other
    ''' team gets 2. Example: Maker(2) is set and TeamTricks(2) is 2, so GameScores(1) goes up by 2.
    ''' If neither Maker entry is set, no points are given.
    ''' </summary>
    Private Sub GetGameScoresShowTricks()
        If Maker(1) = True Then
            If TeamTricks(1) >= 3 And TeamTricks(1) < 5 Then
                GameScores(1) += 1
                ShowGameScores()
                MessageBox.Show(My.Settings.PlayersName & " well done, your team made your bid for 1 point. See game scores on right.", "Well Done.", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
            If TeamTricks(1) = 5 Then
                GameScores(1) += 2
                ShowGameScores()
                MessageBox.Show(My.Settings.PlayersName & " well done, your team made all five tricks for 2 points. See game scores on right.", "Excellent.", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
            If TeamTricks(1) < 3 Then
                GameScores(2) += 2
                ShowGameScores()
                MessageBox.Show(My.Settings.PlayersName & " unfortunately, you have been Euchred and opposition gain two points. See game scores on right.", "Better luck next time.", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If


        End If
        ' Same scoring rules applied when the opposing team made trump.
        If Maker(2) = True Then
            If TeamTricks(2) >= 3 And TeamTricks(2) < 5 Then
                GameScores(2) += 1
                ShowGameScores()
                MessageBox.Show(My.Settings.PlayersName & " unfortunately the opposition made their bid for 1 point. See game scores on right.", "Cannot win them all..", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
            If TeamTricks(2) = 5 Then
                GameScores(2) += 2
                ShowGameScores()
                MessageBox.Show(My.Settings.PlayersName & " unfortunately, their team made all five tricks for 2 points. See game scores on right.", "Could do better.", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
            If TeamTricks(2) < 3 Then
                GameScores(1) += 2
                ShowGameScores()
                MessageBox.Show(My.Settings.PlayersName & " excellent, you Euchred them for two points.. See game scores on right.", "Well Done.", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        End If
        ' A team wins by reaching 10 with a higher score than the other team. Example: 10 to 9 is
        ' a win for the player, while 10 to 10 is handled as a draw. Each ending path either deals
        ' a new game and leaves, or ends the program.
        If GameScores(1) >= 10 And GameScores(2) < GameScores(1) Then
            AnnounceWinPlayer()
            Exit Sub
        ElseIf GameScores(2) >= 10 And GameScores(1) < GameScores(2) Then
            AnnounceLoseOPlayer()
            Exit Sub
        ElseIf GameScores(2) >= 10 And GameScores(1) >= 10 And GameScores(2) = GameScores(1) Then

            Dim reply As DialogResult = MessageBox.Show(My.Settings.PlayersName & " happens rarely, but this game was a draw. Statistics remain the same. Play another game or leave?", "Congratulations.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Select Case reply
                Case DialogResult.Yes
                    GameStarted = False
                    DealTheCards()
                    Exit Sub
                Case DialogResult.No
                    Me.Close()
                    End
            End Select

        End If

        ' Reached only when no team has won yet, and a new hand is dealt at once.
        MessageBox.Show(My.Settings.PlayersName & " the game is not over and another hand will now be dealt.", "Next Hand will be dealt", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)

        DealTheCards()
    End Sub
End Class
