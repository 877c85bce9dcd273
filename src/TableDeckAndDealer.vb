' Manages the deck and deal display of a 24-card game on the table form. It resets per-hand and
' per-game state, draws the undealt cards as a stacked pile, picks random undealt cards, chooses
' or rotates the dealer, and lays out South's hand grouped by suit. Cards(i) holds each card's
' model (Position, suit, rank, face image) and TheCards(i) the matching picture control, both
' indexed 1 to 24 and always walked together. A Position of CardWhere.TheDeck marks a card as
' still available, which GetSingleCard, SortDeck and SelectDealer all rely on.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one marker control per game point for each side: GameScores(1) drives the YourScore
    ''' markers and GameScores(2) the TheirScore markers, for values 0 to 10.
    ''' </summary>
    Private Sub ShowGameScores()

        ' Only a score of exactly 0 hides markers. The other values only turn markers on, so a
        ' marker already shown stays shown until the score goes back to 0. Values outside 0 to 10
        ' change nothing.
        If GameScores(1) = 0 Then YourScore1.Visible = False : YourScore2.Visible = False : YourScore3.Visible = False : YourScore4.Visible = False : YourScore5.Visible = False : YourScore6.Visible = False : YourScore7.Visible = False : YourScore8.Visible = False : YourScore9.Visible = False : YourScore10.Visible = False
        If GameScores(1) = 1 Then YourScore1.Visible = True
        If GameScores(1) = 2 Then YourScore1.Visible = True : YourScore2.Visible = True
        If GameScores(1) = 3 Then YourScore1.Visible = True : YourScore2.Visible = True : YourScore3.Visible = True
        If GameScores(1) = 4 Then YourScore1.Visible = True : YourScore2.Visible = True : YourScore3.Visible = True : YourScore4.Visible = True
        If GameScores(1) = 5 Then YourScore1.Visible = True : YourScore2.Visible = True : YourScore3.Visible = True : YourScore4.Visible = True : YourScore5.Visible = True
        If GameScores(1) = 6 Then YourScore1.Visible = True : YourScore2.Visible = True : YourScore3.Visible = True : YourScore4.Visible = True : YourScore5.Visible = True : YourScore6.Visible = True
        If GameScores(1) = 7 Then YourScore1.Visible = True : YourScore2.Visible = True : YourScore3.Visible = True : YourScore4.Visible = True : YourScore5.Visible = True : YourScore6.Visible = True : YourScore7.Visible = True
        If GameScores(1) = 8 Then YourScore1.Visible = True : YourScore2.Visible = True : YourScore3.Visible = True : YourScore4.Visible = True : YourScore5.Visible = True : YourScore6.Visible = True : YourScore7.Visible = True : YourScore8.Visible = True
        If GameScores(1) = 9 Then YourScore1.Visible = True : YourScore2.Visible = True : YourScore3.Visible = True : YourScore4.Visible = True : YourScore5.Visible = True : YourScore6.Visible = True : YourScore7.Visible = True : YourScore8.Visible = True : YourScore9.Visible = True
        If GameScores(1) = 10 Then YourScore1.Visible = True : YourScore2.Visible = True : YourScore3.Visible = True : YourScore4.Visible = True : YourScore5.Visible = True : YourScore6.Visible = True : YourScore7.Visible = True : YourScore8.Visible = True : YourScore9.Visible = True : YourScore10.Visible = True

        ' Same scheme for the other side: for example, a score of 3 turns on TheirScore1 to
        ' TheirScore3 and leaves the rest as they were.
        If GameScores(2) = 0 Then TheirScore1.Visible = False : TheirScore2.Visible = False : TheirScore3.Visible = False : TheirScore4.Visible = False : TheirScore5.Visible = False : TheirScore6.Visible = False : TheirScore7.Visible = False : TheirScore8.Visible = False : TheirScore9.Visible = False : TheirScore10.Visible = False
        If GameScores(2) = 1 Then TheirScore1.Visible = True
        If GameScores(2) = 2 Then TheirScore1.Visible = True : TheirScore2.Visible = True
        If GameScores(2) = 3 Then TheirScore1.Visible = True : TheirScore2.Visible = True : TheirScore3.Visible = True
        If GameScores(2) = 4 Then TheirScore1.Visible = True : TheirScore2.Visible = True : TheirScore3.Visible = True : TheirScore4.Visible = True
        If GameScores(2) = 5 Then TheirScore1.Visible = True : TheirScore2.Visible = True : TheirScore3.Visible = True : TheirScore4.Visible = True : TheirScore5.Visible = True
        If GameScores(2) = 6 Then TheirScore1.Visible = True : TheirScore2.Visible = True : TheirScore3.Visible = True : TheirScore4.Visible = True : TheirScore5.Visible = True : TheirScore6.Visible = True
        If GameScores(2) = 7 Then TheirScore1.Visible = True : TheirScore2.Visible = True : TheirScore3.Visible = True : TheirScore4.Visible = True : TheirScore5.Visible = True : TheirScore6.Visible = True : TheirScore7.Visible = True
        If GameScores(2) = 8 Then TheirScore1.Visible = True : TheirScore2.Visible = True : TheirScore3.Visible = True : TheirScore4.Visible = True : TheirScore5.Visible = True : TheirScore6.Visible = True : TheirScore7.Visible = True : TheirScore8.Visible = True
        If GameScores(2) = 9 Then TheirScore1.Visible = True : TheirScore2.Visible = True : TheirScore3.Visible = True : TheirScore4.Visible = True : TheirScore5.Visible = True : TheirScore6.Visible = True : TheirScore7.Visible = True : TheirScore8.Visible = True : TheirScore9.Visible = True
        If GameScores(2) = 10 Then TheirScore1.Visible = True : TheirScore2.Visible = True : TheirScore3.Visible = True : TheirScore4.Visible = True : TheirScore5.Visible = True : TheirScore6.Visible = True : TheirScore7.Visible = True : TheirScore8.Visible = True : TheirScore9.Visible = True : TheirScore10.Visible = True

    End Sub

    ''' <summary>
    ''' Draws every card still in the deck face down as one pile, each card slightly offset from the
    ''' last so the stack looks thick. Cards elsewhere are left untouched.
    ''' </summary>
    Public Sub SortDeck()
        Dim DestinationY As Short
        Dim DestinationX As Short
        Dim WhichCard As Short
        ' Top-left corner of the first deck card. Later deck cards move right and down from here.
        DestinationY = 315
        DestinationX = 368

        ' Hides the whole pile first, so it reappears in one pass with the new images and stacking
        ' order.
        For WhichCard = 1 To 24
            If Cards(WhichCard).Position = CardWhere.TheDeck Then TheCards(WhichCard).Visible = False
        Next
        For WhichCard = 1 To 24
            If Cards(WhichCard).Position = CardWhere.TheDeck Then
                ' Every deck card gets the card back image, so none of the pile shows its face.
                TheCards(WhichCard).Image = My.Resources.CardBack
                TheCards(WhichCard).Width = 71
                TheCards(WhichCard).Height = 96
                ' Update forces the control to repaint now rather than waiting for the message
                ' loop. This matters because the method runs during the deal animation.
                TheCards(WhichCard).Update()
                TheCards(WhichCard).Location = New Point(DestinationX, DestinationY)
                TheCards(WhichCard).BackColor = Color.Black
                TheCards(WhichCard).Visible = True
                ' BringToFront in index order puts each later deck card on top of the earlier
                ' ones.
                TheCards(WhichCard).BringToFront()
                TheCards(WhichCard).Update()
                TheCards(WhichCard).Padding = New Padding(1, 1, 1, 1)
                ' The coordinates are Short, so the sum is rounded on assignment: 368 + 0.75 =
                ' 368.75 becomes 369. Each card therefore sits one pixel right and one pixel down
                ' from the previous one.
                DestinationX = DestinationX + 0.75
                DestinationY = DestinationY + 0.75
                TheCards(WhichCard).Visible = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the index of a random card whose Position is still TheDeck. It does not change the
    ''' card, so the caller must move it out of the deck before the next call.
    ''' </summary>
    Private Function GetSingleCard() As Short
        Dim CardIndex As Integer
        Dim Duplicate As Object

        ' Randomize reseeds the generator from the system timer on every call.
        Randomize()
        Duplicate = False

        ' The outer loop body runs once: Duplicate is set and Exit Do leaves right after the first
        ' accepted pick.
        Do While Not Duplicate
            Do
                ' Rnd gives a value in [0, 1). Times 24 and rounded to Integer, this yields 0 to
                ' 24; for example, 0.51 * 24 = 12.24 gives 12. Index 0 and cards no longer in the
                ' deck are redrawn, so at least one card must still be in TheDeck for this loop to
                ' end.
                CardIndex = Rnd() * 24
            Loop While CardIndex = 0 OrElse Cards(CardIndex).Position <> CardWhere.TheDeck
            GetSingleCard = CardIndex
            Duplicate = True
            Exit Do
        Loop
    End Function

    ''' <summary>
    ''' Shows a card face up at the spot for the given seat during the dealer draw. DelayMS is
    ''' dropped to 5 for the move; SelectDealer sets it back to the user's speed setting once a
    ''' dealer is chosen.
    ''' </summary>
    Private Sub MoveCardDeal(ByVal Who As Players, ByVal WhichCard As Short)

        DelayMS = 5

        ' Each seat has a fixed spot on the form. A Who value other than the four seats leaves the
        ' card as it was.
        Select Case Who
            Case Players.South
                TheCards(WhichCard).Location = New Point(267, 350)
                ' The face image is shown, so the drawn card is visible face up for the dealer
                ' draw.
                TheCards(WhichCard).Image = Cards(WhichCard).CardImage
                TheCards(WhichCard).Visible = True
                TheCards(WhichCard).BringToFront()
                PlayCardSound()

            Case Players.West
                TheCards(WhichCard).Location = New Point(12, 88)
                TheCards(WhichCard).Image = Cards(WhichCard).CardImage
                TheCards(WhichCard).Visible = True
                TheCards(WhichCard).BringToFront()
                PlayCardSound()

            Case Players.North
                TheCards(WhichCard).Location = New Point(319, 57)
                TheCards(WhichCard).Image = Cards(WhichCard).CardImage
                TheCards(WhichCard).Visible = True
                TheCards(WhichCard).BringToFront()
                PlayCardSound()

            Case Players.East
                TheCards(WhichCard).Location = New Point(655, 88)
                TheCards(WhichCard).Image = Cards(WhichCard).CardImage
                TheCards(WhichCard).Visible = True
                TheCards(WhichCard).BringToFront()
                PlayCardSound()

        End Select
    End Sub

    ''' <summary>
    ''' Resets everything tied to the current hand (trumps, makers, trick state, card positions,
    ''' labels, trick counts) but leaves GameScores and HandNumber as they are.
    ''' </summary>
    Private Sub ClearGameStillOn()
        Dim WhichCard As Short
        Trumps = Suits.NoSuit
        InitializeCards()
        StatusArea.Clear()
        Maker(1) = False
        Maker(2) = False
        For WhichCard = 1 To 24
            TheCards(WhichCard).Visible = False
            ' Returning every card to TheDeck makes all 24 available again to GetSingleCard and
            ' SortDeck.
            Cards(WhichCard).Position = CardWhere.TheDeck
            Cards(WhichCard).CardPlayed = False
            ' An empty string clears any tooltip left on a card control from the previous hand.
            Me.ToolTip1.SetToolTip(TheCards(WhichCard), "")
        Next
        LblWestTrumps.Visible = False
        LblEastTrumps.Visible = False
        LblSouthTrumps.Visible = False
        LblNorthTrumps.Visible = False
        ActionCompleted = False
        HighestCardPlayedSoFar = 0
        PlayerHighestCardPlayed = Players.NoPlayer
        PlayerHasBid = False
        PlayerHasPlayed = False
        ActionCompleted = False
        StartSuit = Suits.NoSuit
        SecondSuit = Suits.NoSuit
        ThirdSuit = Suits.NoSuit
        FourthSuit = Suits.NoSuit
        PlayersTurn = False
        GettingDealer = False
        StartCard = 0
        SecondCard = 0
        ThirdCard = 0
        FourthCard = 0

        LblPTricks.Text = "Tricks:"
        LblETricks.Text = "Tricks:"
        LblWTricks.Text = "Tricks:"
        LblNTricks.Text = "Tricks:"
        LblLeadDealE.Visible = False
        LblLeadDealN.Visible = False
        LblLeadDealS.Visible = False
        LblLeadDealW.Visible = False
        ' Seat names are read again from user settings, so a change of names shows up at the next
        ' reset.
        LblEName.Text = My.Settings.EastName
        lblWname.Text = My.Settings.WestName
        LblName.Text = My.Settings.PartnerName
        LblSname.Text = My.Settings.PlayersName
        TheirTricks.Text = "Their Tricks:"
        YourTricks.Text = "Your Tricks:"
        Dim Seat As Integer

        ' Tricks is indexed by seat 1 to 4. Each seat's count is set to 0 here.
        For Seat = 1 To 4

            Tricks(Seat) = 0

        Next

        CmdNextTrick.Visible = False
    End Sub

    ''' <summary>
    ''' Both branches clear the hand. Only when no game is in progress are the scores, score markers
    ''' and round counter also reset.
    ''' </summary>
    Public Sub ClearTable()
        If GameStarted = True Then
            ClearGameStillOn()
        End If
        ' GameStarted is tested again instead of using Else, so a value set inside
        ' ClearGameStillOn would still be seen here.
        If GameStarted = False Then
            ClearGameStillOn()
            GameScores(1) = 0
            GameScores(2) = 0
            ShowGameScores()
            LblRndNumber.Text = "Round No."
            HandNumber = 0
        End If
    End Sub

    ''' <summary>
    ''' Sets Dealer and PlayerLeading. Before a game starts, it finds the dealer by drawing: cards
    ''' go one at a time to South, West, North, East until a Jack appears. Once a game is under way,
    ''' it passes the deal to the next seat in that same order. Either way it ends with all cards
    ''' back in a freshly drawn deck pile.
    ''' </summary>
    Private Sub SelectDealer()
        Dim WhichCard As Short
        Dim LoopVar As Byte
        Dim Card As Short
        If GameStarted = False Then
            ' GettingDealer stays True throughout the dealer draw and is cleared once a dealer is
            ' shown.
            GettingDealer = True

            UpdateStatus(My.Settings.PlayersName & " Deal starting for Dealer - first Jack dealt.", 1)
            Dealer = Players.NoPlayer
            DelayMS = 5

            ' The draw starts from a full, hidden deck so that GetSingleCard can pick from all 24
            ' cards.
            For WhichCard = 1 To 24
                TheCards(WhichCard).Visible = False
                Cards(WhichCard).Position = CardWhere.TheDeck
            Next

            ' Each pass of the For loop deals one card to each seat in turn. The Do loop repeats
            ' rounds until a Jack has set Dealer.
            Do Until Dealer <> Players.NoPlayer

                For LoopVar = 1 To 4

                    Card = GetSingleCard()
                    ' Moving the drawn card to NoWhere takes it out of the deck, so GetSingleCard
                    ' cannot return it again.
                    Cards(Card).Position = CardWhere.NoWhere
                    If LoopVar = 1 Then MoveCardDeal(Players.South, Card)
                    ' PauseIt is called four times per card whichever seat receives it, so the
                    ' pace of the draw stays even.
                    PauseIt()
                    If LoopVar = 2 Then MoveCardDeal(Players.West, Card)
                    PauseIt()
                    If LoopVar = 3 Then MoveCardDeal(Players.North, Card)
                    PauseIt()
                    If LoopVar = 4 Then MoveCardDeal(Players.East, Card)
                    PauseIt()

                    If Cards(Card).Rank = Ranks.Jack Then
                        ' The loop number becomes the dealer seat. This names the right seat only
                        ' if Players.South, West, North and East equal 1 to 4, matching the deal
                        ' order above.
                        Dealer = LoopVar
                        ' In every branch, the seat after the dealer in deal order leads. For
                        ' example, East deals and South leads.
                        If Dealer = Players.East Then
                            PlayerLeading = Players.South
                            UpdateStatus(My.Settings.EastName & " will Deal and " & My.Settings.PlayersName & " will bid first. Click 'Continue' button to continue.", 1)
                            LblLeadDealE.Visible = True
                            LblLeadDealE.Text = "DEALING"
                            LblLeadDealS.Visible = True
                            LblLeadDealS.Text = "LEADING"
                            CmdNextTrick.Visible = True
                            ActionCompleted = False
                            ' This loop waits for ActionCompleted to become True, calling DoEvents
                            ' so the form keeps handling clicks, such as the Continue button,
                            ' while it waits.
                            Do Until ActionCompleted = True
                                System.Windows.Forms.Application.DoEvents()
                            Loop
                            ActionCompleted = False
                            GettingDealer = False
                            DelayMS = My.Settings.Speed
                            ' Exit Do leaves the dealer search loop, not the wait loop above, so
                            ' any seats left in this round get no card.
                            Exit Do
                        End If
                        If Dealer = Players.South Then
                            PlayerLeading = Players.West
                            UpdateStatus(My.Settings.PlayersName & " will Deal and " & My.Settings.WestName & " will bid first. Click 'Continue' button to continue.", 1)
                            LblLeadDealS.Visible = True
                            LblLeadDealS.Text = "DEALING"
                            LblLeadDealW.Visible = True
                            LblLeadDealW.Text = "LEADING"
                            CmdNextTrick.Visible = True
                            ActionCompleted = False
                            Do Until ActionCompleted = True
                                System.Windows.Forms.Application.DoEvents()
                            Loop
                            ActionCompleted = False
                            GettingDealer = False
                            DelayMS = My.Settings.Speed
                            Exit Do
                        End If
                        If Dealer = Players.West Then
                            PlayerLeading = Players.North
                            UpdateStatus(My.Settings.WestName & " will Deal and " & My.Settings.PartnerName & " will bid first. Click 'Continue' button to continue.", 1)
                            LblLeadDealW.Visible = True
                            LblLeadDealW.Text = "DEALING"
                            LblLeadDealN.Visible = True
                            LblLeadDealN.Text = "LEADING"
                            CmdNextTrick.Visible = True
                            ActionCompleted = False
                            Do Until ActionCompleted = True
                                System.Windows.Forms.Application.DoEvents()
                            Loop
                            ActionCompleted = False
                            GettingDealer = False
                            DelayMS = My.Settings.Speed
                            Exit Do
                        End If
                        If Dealer = Players.North Then
                            PlayerLeading = Players.East
                            UpdateStatus(My.Settings.PartnerName & " will Deal and " & My.Settings.EastName & " will bid first. Click 'Continue' button to continue.", 1)
                            LblLeadDealN.Visible = True
                            LblLeadDealN.Text = "DEALING"
                            LblLeadDealE.Visible = True
                            LblLeadDealE.Text = "LEADING"
                            CmdNextTrick.Visible = True
                            ActionCompleted = False
                            Do Until ActionCompleted = True
                                System.Windows.Forms.Application.DoEvents()
                            Loop
                            ActionCompleted = False
                            GettingDealer = False
                            DelayMS = My.Settings.Speed
                            Exit Do
                        End If

                    End If
                Next

            Loop

        Else
            ' Once a game is under way, the deal passes one seat on, West to North to East to
            ' South to West. The leader is the seat after the new dealer.
            GettingDealer = False
            ' ElseIf makes sure only one rotation happens. Separate If tests would rotate again on
            ' the value just assigned.
            If Dealer = Players.West Then
                Dealer = Players.North
                LblLeadDealN.Visible = True
                LblLeadDealN.Text = "DEALING"
                PlayerLeading = Players.East
                LblLeadDealE.Visible = True
                LblLeadDealE.Text = "LEADING"
            ElseIf Dealer = Players.North Then
                LblLeadDealE.Visible = True
                LblLeadDealE.Text = "DEALING"
                Dealer = Players.East
                PlayerLeading = Players.South
                LblLeadDealS.Visible = True
                LblLeadDealS.Text = "LEADING"
            ElseIf Dealer = Players.East Then
                LblLeadDealS.Visible = True
                LblLeadDealS.Text = "DEALING"
                Dealer = Players.South
                PlayerLeading = Players.West
                LblLeadDealW.Visible = True
                LblLeadDealW.Text = "LEADING"
            ElseIf Dealer = Players.South Then
                LblLeadDealW.Visible = True
                LblLeadDealW.Text = "DEALING"
                Dealer = Players.West
                PlayerLeading = Players.North
                LblLeadDealN.Visible = True
                LblLeadDealN.Text = "LEADING"
            End If
        End If

        ' Cards shown face up during the draw go back to the deck and are hidden before the pile
        ' is redrawn.
        For WhichCard = 1 To 24
            TheCards(WhichCard).Visible = False
            Cards(WhichCard).Position = CardWhere.TheDeck
        Next

        PauseIt()
        PlayShuffle()

        ' SortDeck draws the pile face down, now holding all 24 cards. DelayMS then returns to the
        ' user's speed setting, undoing the fast value used during the draw.
        SortDeck()
        DelayMS = My.Settings.Speed
    End Sub

    ''' <summary>
    ''' Lays South's cards out in one row at y = 511, starting at x = 154 and stepping 75 pixels.
    ''' The order is diamonds, clubs other than the Jack, the Jack of clubs, hearts, then spades.
    ''' Cards of any other suit are not placed.
    ''' </summary>
    Public Sub SortHandSClubsTrumps()
        Dim XPosition As Short

        InitializeCards()
        ' Example: with two diamonds, the ace and Jack of clubs and one spade, the cards land at x
        ' = 154, 229, 304, 379 and 454.
        XPosition = 154

        For Index As Short = 1 To 24
            If Cards(Index).Position = CardWhere.HandS Then
                If Cards(Index).TheSuit = Suits.Diamonds Then
                    TheCards(Index).Location = New Point(XPosition, 511)
                    TheCards(Index).Image = Cards(Index).CardImage
                    TheCards(Index).BringToFront()
                    TheCards(Index).Visible = True
                    TheCards(Index).Update()
                    XPosition = XPosition + 75
                End If
            End If
        Next
        ' Clubs are placed in two passes so the Jack of clubs always ends up to the right of the
        ' other clubs.
        For Index2 As Short = 1 To 24
            If Cards(Index2).Position = CardWhere.HandS Then
                If Cards(Index2).TheSuit = Suits.Clubs Then
                    If Cards(Index2).Rank <> Ranks.Jack Then
                        TheCards(Index2).Location = New Point(XPosition, 511)
                        TheCards(Index2).Image = Cards(Index2).CardImage
                        TheCards(Index2).BringToFront()
                        TheCards(Index2).Visible = True
                        TheCards(Index2).Update()
                        XPosition = XPosition + 75
                    End If
                End If
            End If
        Next
        ' This pass places only the Jack of clubs, right after the other clubs and before the
        ' hearts.
        For Index As Short = 1 To 24
            If Cards(Index).Position = CardWhere.HandS Then
                If Cards(Index).TheSuit = Suits.Clubs Then
                    If Cards(Index).Rank = Ranks.Jack Then
                        TheCards(Index).Location = New Point(XPosition, 511)
                        TheCards(Index).Image = Cards(Index).CardImage
                        TheCards(Index).BringToFront()
                        TheCards(Index).Visible = True
                        TheCards(Index).Update()
                        XPosition = XPosition + 75
                    End If
                End If
            End If
        Next
        ' Hearts follow the clubs. XPosition keeps running across the passes, so no two cards
        ' share a spot.
        For Index As Short = 1 To 24
            If Cards(Index).Position = CardWhere.HandS Then
                If Cards(Index).TheSuit = Suits.Hearts Then
                    TheCards(Index).Location = New Point(XPosition, 511)
                    TheCards(Index).Image = Cards(Index).CardImage
                    TheCards(Index).BringToFront()
                    TheCards(Index).Visible = True
                    TheCards(Index).Update()
                    XPosition = XPosition + 75
                End If
            End If
        Next
        ' Spades come last. BringToFront in placement order puts each card above the one to its
        ' left.
        For Index As Short = 1 To 24
            If Cards(Index).Position = CardWhere.HandS Then
                If Cards(Index).TheSuit = Suits.Spades Then
                    TheCards(Index).Location = New Point(XPosition, 511)
                    TheCards(Index).Image = Cards(Index).CardImage
                    TheCards(Index).BringToFront()
                    TheCards(Index).Visible = True
                    TheCards(Index).Update()
                    XPosition = XPosition + 75
                End If
            End If
        Next

    End Sub

End Class
