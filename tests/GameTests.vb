''' <summary>
''' Runs whole game steps on a live table through TableDriver. Each test arranges cards and private
''' fields, queues South's choices, calls a private step with Run and then asserts on fields and
''' controls. StopWhen is checked on every timer tick and on every message box. Once it holds, the
''' driver snapshots the cards and ends the step, so Run returns True and Cards reads that snapshot.
''' Tests that set no stop expect the step to return by itself, and Run returns False. Maker,
''' TeamTricks and GameScores use index 1 for South's team and 2 for West's.
''' </summary>
Public Class GameTests

    ' West, North and East with low cards only, so none names a suit in the second round.
    Private Shared Sub WeakOpponents(ByVal Driver As TableDriver)
        ' Hold only moves the named cards, so callers run ClearHands first and may then send some
        ' of these cards back to the deck to give one seat a strong suit.
        Driver.Hold(CardWhere.HandW, "9D", "10C", "9S", "QD", "10H")
        Driver.Hold(CardWhere.HandN, "10D", "9C", "10S", "KD", "9H")
        Driver.Hold(CardWhere.HandE, "QC", "KC", "QS", "KS", "QH")
    End Sub

    <Fact>
    Public Sub DealerDrawStopsAtFirstJackWhoseSeatDeals()
        Using Driver As New TableDriver()
            ' TheCards are the table's picture boxes, indexed like Cards, so a box's location
            ' tells which seat a drawn card was laid at.
            Dim Boxes As PictureBox() = CType(Driver.GetField("TheCards"), PictureBox())
            Dim JackSeat As Players = Players.NoPlayer
            ' These are the four spots where the draw lays a card for each seat; a jack found
            ' anywhere else would throw KeyNotFoundException.
            Dim SeatPoints As New Dictionary(Of Point, Players) From {
                {New Point(267, 350), Players.South}, {New Point(12, 88), Players.West},
                {New Point(319, 57), Players.North}, {New Point(655, 88), Players.East}}
            ' At Carry On the drawn cards still lie at the seats; exactly one of them is a jack.
            Driver.StopWhen = Function()
                                  ' PlayerStep checks StopWhen before it clicks Carry On, so this
                                  ' sees the draw while its cards are still laid out; the JackSeat
                                  ' check keeps later ticks from scanning again.
                                  If Driver.Table.CmdNextTrick.Visible AndAlso JackSeat = Players.NoPlayer Then
                                      For i As Integer = 1 To 24
                                          ' Drawn cards have left the deck but belong to no hand,
                                          ' so their position is NoWhere.
                                          If Driver.Cards(i).Position = CardWhere.NoWhere AndAlso Driver.Cards(i).Rank = Ranks.Jack Then
                                              ' This fails if a second jack turns up in the same
                                              ' scan, so exactly one jack lies on the table when
                                              ' Carry On shows.
                                              Assert.Equal(Players.NoPlayer, JackSeat)
                                              JackSeat = SeatPoints(Boxes(i).Location)
                                          End If
                                      Next
                                  End If
                                  ' This never stops the step; the draw must finish by itself,
                                  ' which Run reports as False.
                                  Return False
                              End Function
            Assert.False(Driver.Run("SelectDealer"))

            Assert.NotEqual(Players.NoPlayer, JackSeat)
            Assert.Equal(JackSeat, CType(Driver.GetField("Dealer"), Players))
            ' The player after the dealer leads: JackSeat Mod 4 + 1 gives the next number and
            ' wraps 4 to 1, so 3 gives 4 and 4 gives 1.
            Assert.Equal(JackSeat Mod 4 + 1, CInt(Driver.GetField("PlayerLeading")))
            ' All drawn cards must be back in the deck once the draw ends.
            Assert.Equal(24, Driver.Seat(CardWhere.TheDeck).Count)
        End Using
    End Sub

    <Fact>
    Public Sub DealGivesFiveToEachSeatAndTurnsUpTheProposedTrump()
        Using Driver As New TableDriver()
            ' With the game under way and North the last dealer, East deals and South bids first.
            Driver.SetField("GameStarted", True)
            Driver.SetField("Dealer", Players.North)
            ' Stop as soon as South's first-round bid buttons appear, which comes after the deal
            ' and the turn-up.
            Driver.StopWhen = Function() Driver.Table.BtnPassS.Visible
            Assert.True(Driver.Run("DealTheCards"))

            ' Dealing moves the deal on from the last dealer, so North hands it to East.
            Assert.Equal(Players.East, CType(Driver.GetField("Dealer"), Players))
            Dim Boxes As PictureBox() = CType(Driver.GetField("TheCards"), PictureBox())
            For Each Hand As CardWhere In {CardWhere.HandS, CardWhere.HandW, CardWhere.HandN, CardWhere.HandE}
                Dim Held As List(Of Integer) = Driver.Seat(Hand)
                Assert.Equal(5, Held.Count)
                For Each i As Integer In Held
                    Assert.True(Boxes(i).Visible)
                    ' Only South's cards show their faces; every other seat's box must hold a
                    ' different image.
                    Assert.Equal(Hand = CardWhere.HandS, Boxes(i).Image Is Driver.Cards(i).CardImage)
                Next
            Next
            Dim UpCard As Integer = CInt(Driver.GetField("UpCard"))
            ' 24 cards less the 20 dealt leaves 4, so the turned-up card is still counted in the
            ' deck.
            Assert.Equal(4, Driver.Seat(CardWhere.TheDeck).Count)
            ' The box holds the same image object, so the up card is shown face up.
            Assert.Same(Driver.Cards(UpCard).CardImage, Boxes(UpCard).Image)
            Dim Proposed As Suits = CType(Driver.GetField("ProposedTrump"), Suits)
            Assert.Equal(Driver.Cards(UpCard).TheSuit, Proposed)
            ' South bids first because East deals, and the status names South by the player's name
            ' from settings.
            Assert.Contains("Proposed Trump suit is " & Proposed.ToString() & " and bidding will now commence starting with " & Global.EuchreII.My.MySettings.Default.PlayersName, Driver.Table.StatusArea.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirstRoundPickUpMakesTrumpsAndDealerTakesUpCard()
        Using Driver As New TableDriver()
            Driver.SetField("GameStarted", True)
            Driver.SetField("Dealer", Players.North)
            ' With PickUp set, the driver answers South's first-round buttons with Pick It Up
            ' instead of Pass.
            Driver.PickUp = True
            ' After the exchange South leads the first trick.
            Driver.StopWhen = Function() CBool(Driver.GetField("PlayersTurn"))
            Assert.True(Driver.Run("DealTheCards"))

            Dim UpCard As Integer = CInt(Driver.GetField("UpCard"))
            Assert.Equal(Driver.Cards(UpCard).TheSuit, CType(Driver.GetField("Trumps"), Suits))
            ' The dealer, East, took the up card and dropped another, so it still holds 5 and the
            ' deck still holds 4.
            Assert.Equal(CardWhere.HandE, Driver.Cards(UpCard).Position)
            Assert.Equal(5, Driver.Seat(CardWhere.HandE).Count)
            Assert.Equal(4, Driver.Seat(CardWhere.TheDeck).Count)
            ' South ordered it up, so South's team, index 1, are the makers.
            Assert.True(CType(Driver.GetField("Maker"), Boolean())(1))
            Assert.True(Driver.Table.LblSouthTrumps.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SouthAsDealerDropsTheClickedCardForTheUpCard()
        Using Driver As New TableDriver()
            ' ClearHands first, so South holds exactly the five named cards while JH stays in the
            ' deck as the up card.
            Driver.ClearHands()
            Driver.Hold(CardWhere.HandS, "9H", "10H", "QH", "AS", "KC")
            Driver.SetField("UpCard", TableDriver.Index("JH"))
            Driver.SetField("Trumps", Suits.Hearts)
            Driver.SetField("Dealer", Players.South)
            Driver.SetField("GameStarted", True)
            ' The driver clicks KC when the table waits on South to choose the card to drop.
            Driver.Plays.Enqueue(TableDriver.Index("KC"))
            ' No stop is set, so the swap must finish by itself.
            Assert.False(Driver.Run("ActionSwappingCards"))

            ' The dropped card goes to the deck and the up card to South, which keeps South at
            ' five.
            Assert.Equal(CardWhere.TheDeck, Driver.Cards(TableDriver.Index("KC")).Position)
            Assert.Equal(CardWhere.HandS, Driver.Cards(TableDriver.Index("JH")).Position)
            Assert.Equal(5, Driver.Seat(CardWhere.HandS).Count)
        End Using
    End Sub

    <Fact>
    Public Sub SecondRoundSouthAsDealerMustNameASuitOtherThanTheTurnedDownOne()
        Using Driver As New TableDriver()
            Driver.ClearHands()
            ' Starting from West, North and East pass with weak hands, which leaves the dealer,
            ' South, to bid last.
            WeakOpponents(Driver)
            Driver.SetField("ProposedTrump", Suits.Hearts)
            Driver.SetField("PlayerLeading", Players.West)
            Driver.SetField("Dealer", Players.South)
            ' South first passes, which the table refuses with a message box, and then names
            ' spades.
            Driver.Bids.Enqueue(Driver.Table.RBPass)
            Driver.Bids.Enqueue(Driver.Table.RBSpades)
            Dim HeartsOffered As Boolean = True
            Driver.StopWhen = Function()
                                  ' Each tick the bid box is up, this records whether hearts could
                                  ' be chosen.
                                  If Driver.Table.BidBox.Visible Then HeartsOffered = Driver.Table.RBHearts.Enabled
                                  Return False
                              End Function
            Assert.False(Driver.Run("GetSuitWantedTrumps"))

            Assert.False(HeartsOffered)
            ' Exactly one message box came up, and it refused South's pass.
            Assert.Contains("cannot pass and must name a trump suit", Assert.Single(Driver.Messages))
            Assert.Equal(Suits.Spades, CType(Driver.GetField("Trumps"), Suits))
            Assert.True(CType(Driver.GetField("Maker"), Boolean())(1))
        End Using
    End Sub

    <Fact>
    Public Sub SecondRoundBidAtTheTableShownAsTheStartScreenDoesKeepsItOpen()
        ' Modal stops the constructor from showing the table, so ShowDialog below opens it.
        Using Driver As New TableDriver(Modal:=True)
            Driver.Bids.Enqueue(Driver.Table.RBSpades)
            ' Any message box would be answered No and recorded, so the empty list below shows
            ' none came up.
            Driver.Answer = Function(Text) DialogResult.No
            Dim OpenAfterBid As Boolean
            Dim Asked As New List(Of String)
            ' The start screen shows the table modally; the bid runs once it is shown.
            AddHandler Driver.Table.Shown, Sub()
                                               Driver.ClearHands()
                                               WeakOpponents(Driver)
                                               Driver.SetField("ProposedTrump", Suits.Hearts)
                                               ' East leads, so South bids right after East passes.
                                               Driver.SetField("PlayerLeading", Players.East)
                                               Driver.Run("GetSuitWantedTrumps")
                                               OpenAfterBid = Driver.Table.Visible
                                               Asked.AddRange(Driver.Messages)
                                               ' Hiding a form shown with ShowDialog ends the
                                               ' dialog, which lets the test go on.
                                               Driver.Table.Hide()
                                           End Sub
            Driver.Table.ShowDialog()

            Assert.Empty(Asked)
            Assert.True(OpenAfterBid)
            Assert.Equal(Suits.Spades, CType(Driver.GetField("Trumps"), Suits))
        End Using
    End Sub

    <Fact>
    Public Sub SecondRoundComputerNamesASuitOf80Points()
        Using Driver As New TableDriver()
            Driver.ClearHands()
            WeakOpponents(Driver)
            ' North: clubs score 35 + 31 + 30 + 12 + 2 = 110, spades 79.
            Driver.Hold(CardWhere.TheDeck, "10S", "KD", "9H")
            Driver.Hold(CardWhere.HandN, "JC", "JS", "AC")
            Driver.SetField("ProposedTrump", Suits.Hearts)
            ' West passes first, then North names clubs before the bidding reaches South.
            Driver.SetField("PlayerLeading", Players.West)
            Assert.False(Driver.Run("GetSuitWantedTrumps"))

            Assert.Equal(Suits.Clubs, CType(Driver.GetField("Trumps"), Suits))
            ' North is South's partner, so the makers are team 1.
            Assert.True(CType(Driver.GetField("Maker"), Boolean())(1))
            ' South is never asked, so no bid box is left open.
            Assert.False(Driver.Table.BidBox.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SecondRoundAllPassForcesTheDealerToNameASuit()
        Using Driver As New TableDriver()
            Driver.ClearHands()
            WeakOpponents(Driver)
            ' West deals holding strong hearts, the turned-down suit, so it must name another.
            ' Its diamonds score 12 + 31 + 10 + 5 + 2 = 60, below 80 but above clubs and spades.
            Driver.Hold(CardWhere.TheDeck, "9S", "QD", "10H")
            ' West ends with 9D, 10C and these three hearts.
            Driver.Hold(CardWhere.HandW, "JH", "AH", "KH")
            Driver.SetField("ProposedTrump", Suits.Hearts)
            Driver.SetField("Dealer", Players.West)
            ' North leads, so North, East and South all pass before the dealer, West.
            Driver.SetField("PlayerLeading", Players.North)
            ' The one queued bid is South's pass; South is not the dealer here, so no refusal
            ' follows.
            Driver.Bids.Enqueue(Driver.Table.RBPass)
            Assert.False(Driver.Run("GetSuitWantedTrumps"))

            Assert.Equal(Suits.Diamonds, CType(Driver.GetField("Trumps"), Suits))
            ' West's team is index 2.
            Assert.True(CType(Driver.GetField("Maker"), Boolean())(2))
            Assert.Contains("has made forced bid as dealer of Diamonds", Driver.Table.StatusArea.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TrickPlayRefusesBreakingSuitAndWinnerLeadsNext()
        Using Driver As New TableDriver()
            Driver.ClearHands()
            Driver.Hold(CardWhere.HandW, "AH", "9C", "10C", "9D", "10D")
            Driver.Hold(CardWhere.HandN, "KH", "QC", "KC", "QD", "KD")
            Driver.Hold(CardWhere.HandE, "QH", "AC", "AD", "JD", "9S")
            ' The refusal shows hearts were led, since South's other cards are trumps. AH is
            ' West's only heart, so KH, QH and 9H all fall to it.
            Driver.Hold(CardWhere.HandS, "9H", "10S", "AS", "JS", "JC")
            Driver.SetField("Trumps", Suits.Spades)
            Driver.SetField("PlayerLeading", Players.West)
            Driver.SetField("GameStarted", True)
            ' South first tries a trump while holding a heart; the driver then plays the heart.
            Driver.Plays.Enqueue(TableDriver.Index("10S"))
            ' This is the live array, so it is copied once the second trick reaches South.
            Dim Tricks As Integer() = CType(Driver.GetField("Tricks"), Integer())
            Dim AtSecondTrick As Integer() = Nothing
            Dim Leader As Players
            Driver.StopWhen = Function()
                                  ' Tricks(2) counts West's tricks; PlayersTurn then means the
                                  ' second trick has come round to South.
                                  If Tricks(2) = 1 AndAlso CBool(Driver.GetField("PlayersTurn")) Then
                                      AtSecondTrick = CType(Tricks.Clone(), Integer())
                                      Leader = CType(Driver.GetField("PlayerLeading"), Players)
                                  End If
                                  ' The step ends once the copy is taken, before South plays
                                  ' again.
                                  Return AtSecondTrick IsNot Nothing
                              End Function
            Assert.True(Driver.Run("PlayHand"))

            ' Assert.Single makes sure South's queued trump was refused once and nothing else was
            ' refused.
            Assert.Contains("you have card of start suit and must play it", Assert.Single(Driver.Refusals))
            Assert.True(Driver.Cards(TableDriver.Index("9H")).CardPlayed)
            ' A refused card stays in South's hand.
            Assert.Equal(CardWhere.HandS, Driver.Cards(TableDriver.Index("10S")).Position)
            Assert.Equal({0, 0, 1, 0, 0}, AtSecondTrick)
            Assert.Contains(Global.EuchreII.My.MySettings.Default.WestName & " won that trick.", Driver.Table.StatusArea.Text)
            ' West, the winner, has led the second trick, then North and East played.
            Assert.Equal(Players.West, Leader)
            ' One card gone per trick, two tricks in all.
            Assert.Equal(3, Driver.Seat(CardWhere.HandW).Count)
            Assert.Equal(3, Driver.Seat(CardWhere.HandE).Count)
        End Using
    End Sub

    ''' <summary>Scores a hand and stops the next deal; gives back both game scores.</summary>
    Private Shared Function ScoreHand(ByVal Makers As Integer, ByVal MakersTricks As Integer) As Integer()
        ' Each call gets a fresh table, so no earlier hand's score carries over.
        Using Driver As New TableDriver()
            CType(Driver.GetField("Maker"), Boolean())(Makers) = True
            CType(Driver.GetField("TeamTricks"), Integer())(Makers) = MakersTricks
            ' The driver checks this while it answers each message box, so it stops the deal that
            ' follows the hand's result.
            Driver.StopWhen = Function() Driver.Messages.Any(Function(Text) Text.Contains("another hand will now be dealt"))
            Assert.True(Driver.Run("GetGameScoresShowTricks"))
            ' Two boxes came up: the hand's result and the notice of the next deal.
            Assert.Equal(2, Driver.Messages.Count)
            Dim Scores As Integer() = CType(Driver.GetField("GameScores"), Integer())
            ' A team's first score label shows only once that team has points.
            Assert.Equal(Scores(1) > 0, Driver.Table.YourScore1.Visible)
            Assert.Equal(Scores(2) > 0, Driver.Table.TheirScore1.Visible)
            Return {Scores(1), Scores(2)}
        End Using
    End Function

    <Fact>
    Public Sub ScoringMakersOneForThreeOrFourTwoForFiveDefendersTwoForAEuchre()
        ' With South's team making: 3 tricks score 1, 5 score 2, and 2 tricks give West's team 2
        ' for the euchre. With West's team making, 3 tricks score 1 for them, and 2 tricks give
        ' South's team 2.
        Assert.Equal({1, 0}, ScoreHand(1, 3))
        Assert.Equal({2, 0}, ScoreHand(1, 5))
        Assert.Equal({0, 2}, ScoreHand(1, 2))
        Assert.Equal({0, 1}, ScoreHand(2, 3))
        Assert.Equal({2, 0}, ScoreHand(2, 2))
    End Sub

    <Fact>
    Public Sub GameEndAtTenRecordsWinOrLossAndYesStartsANewGame()
        Dim Settings As Global.EuchreII.My.MySettings = Global.EuchreII.My.MySettings.Default
        For Each Winners As Integer In {1, 2}
            ' Both counts are set in memory only; the reload below shows what the table itself
            ' saved.
            Settings.NGWYou = 5
            Settings.NGWThem = 7
            Using Driver As New TableDriver()
                ' 9 points plus 1 for making with 3 tricks reaches 10, which ends the game.
                CType(Driver.GetField("GameScores"), Integer())(Winners) = 9
                CType(Driver.GetField("Maker"), Boolean())(Winners) = True
                CType(Driver.GetField("TeamTricks"), Integer())(Winners) = 3
                Driver.SetField("GameStarted", True)
                ' Yes answers the new-game question; every other box, such as the result, gets OK.
                Driver.Answer = Function(Text) If(Text.Contains("Play another game?"), DialogResult.Yes, DialogResult.OK)
                Driver.StopWhen = Function() Driver.Messages.Any(Function(Text) Text.Contains("Play another game?"))
                ' Yes deals a new game, which the driver stops at its first card lookup.
                Assert.True(Driver.Run("GetGameScoresShowTricks"))
                ' The finished game is marked not started, and no next-hand deal is announced.
                Assert.False(CBool(Driver.GetField("GameStarted")))
                Assert.DoesNotContain(Driver.Messages, Function(Text) Text.Contains("another hand will now be dealt"))
            End Using
            Settings.Reload()
            ' 5 becomes 6 when South's team wins and 7 becomes 8 when West's team wins; the
            ' loser's count stays as it was.
            Assert.Equal(If(Winners = 1, 6, 5), Settings.NGWYou)
            Assert.Equal(If(Winners = 2, 8, 7), Settings.NGWThem)
        Next
    End Sub

End Class
