''' <summary>
''' Checks single rules of the table by calling its private methods through TableDriver.Invoke, with
''' no game step running and no stop set. Trumped sets the trump suit and reruns InitializeCards,
''' which must happen before any check that relies on bower values or card suits. It hands back the
''' live card array, so changes made to it reach the table. Winner uses a new table for each call
''' and plays the first two cards of one trick.
''' </summary>
Public Class RulesTests

    Private Shared Function Trumped(ByVal Driver As TableDriver, ByVal Trumps As Suits) As PlayingCard()
        Driver.SetField("Trumps", Trumps)
        Driver.Invoke("InitializeCards")
        Return Driver.Cards
    End Function

    <Fact>
    Public Sub InitializeCardsMakesBothBowersTrumpsAndNoSuitUndoesThem()
        Using Driver As New TableDriver()
            Dim Jacks As New Dictionary(Of Suits, Integer) From {
                {Suits.Diamonds, TableDriver.Index("JD")}, {Suits.Clubs, TableDriver.Index("JC")},
                {Suits.Hearts, TableDriver.Index("JH")}, {Suits.Spades, TableDriver.Index("JS")}}
            ' Maps each suit to the other suit of its colour, whose jack becomes the left bower.
            Dim SameColour As New Dictionary(Of Suits, Suits) From {
                {Suits.Diamonds, Suits.Hearts}, {Suits.Hearts, Suits.Diamonds}, {Suits.Clubs, Suits.Spades}, {Suits.Spades, Suits.Clubs}}
            For Each Trump As Suits In Jacks.Keys
                Dim Cards As PlayingCard() = Trumped(Driver, Trump)
                For Each Jack As KeyValuePair(Of Suits, Integer) In Jacks
                    Dim Card As PlayingCard = Cards(Jack.Value)
                    If Jack.Key = Trump Then
                        Assert.Equal(CardValues.RightBower, Card.Value)
                        ' A bower takes the trump suit, so it follows and is followed as a trump.
                        Assert.Equal(Trump, Card.TheSuit)
                    ElseIf Jack.Key = SameColour(Trump) Then
                        Assert.Equal(CardValues.LeftBower, Card.Value)
                        Assert.Equal(Trump, Card.TheSuit)
                    Else
                        Assert.Equal(CardValues.Jack, Card.Value)
                        Assert.Equal(Jack.Key, Card.TheSuit)
                    End If
                    ' The display name keeps the jack's printed suit even when the jack plays as a
                    ' trump.
                    Assert.Equal("Jack of " & Jack.Key.ToString(), Card.DisplayName)
                Next
            Next
            ' NoSuit must undo the bowers from the last trump set and leave every jack plain.
            Dim Plain As PlayingCard() = Trumped(Driver, Suits.NoSuit)
            For Each Jack As KeyValuePair(Of Suits, Integer) In Jacks
                Assert.Equal(CardValues.Jack, Plain(Jack.Value).Value)
                Assert.Equal(Jack.Key, Plain(Jack.Value).TheSuit)
            Next
        End Using
    End Sub

    ''' <summary>West leads the first card and North plays the second; gives back the trick's winner.</summary>
    Private Shared Function Winner(ByVal Led As String, ByVal Played As String) As Players
        Using Driver As New TableDriver()
            Trumped(Driver, Suits.Spades)
            Driver.SetField("PlayerLeading", Players.West)
            ' Both seats are set as a trick in progress would have them, so PlayTheCard can
            ' compare North's card with West's.
            Driver.SetField("PlayingSecond", Players.North)
            Driver.Invoke("PlayTheCard", Players.West, CShort(TableDriver.Index(Led)), CByte(1))
            Driver.Invoke("PlayTheCard", Players.North, CShort(TableDriver.Index(Played)), CByte(2))
            Return CType(Driver.GetField("PlayerHighestCardPlayed"), Players)
        End Using
    End Function

    <Fact>
    Public Sub TrickGoesToHighestOfLedSuitUnlessTrumpedBowersHighest()
        ' With spades trumps: a higher heart wins a heart lead and a lower one does not, any spade
        ' beats a heart, the left bower JC beats even the ace of spades, and an off-suit ace loses
        ' to the led 9H.
        Assert.Equal(Players.North, Winner("KH", "AH"))
        Assert.Equal(Players.West, Winner("AH", "KH"))
        Assert.Equal(Players.North, Winner("AH", "9S"))
        Assert.Equal(Players.North, Winner("AS", "JC"))
        Assert.Equal(Players.West, Winner("9H", "AD"))
    End Sub

    <Fact>
    Public Sub SouthMustFollowSuitAndTheLeftBowerCountsAsTrump()
        Using Driver As New TableDriver()
            Trumped(Driver, Suits.Spades)
            Driver.ClearHands()
            Driver.Hold(CardWhere.HandS, "JC", "9C", "9H")
            Driver.SetField("PlayerLeading", Players.West)
            ' Spades are led and JC counts as a spade, so South can follow suit and the plain 9C
            ' is refused.
            Driver.SetField("StartSuit", Suits.Spades)
            Assert.False(CBool(Driver.Invoke("Validate_PlayerCard", CShort(TableDriver.Index("9C")))))
            Assert.Contains("must play it", Driver.Table.LblPInstruct.Text)
            Assert.True(CBool(Driver.Invoke("Validate_PlayerCard", CShort(TableDriver.Index("JC")))))
            ' Clubs led: the left bower is no club, so South is void and may play anything.
            Driver.SetField("StartSuit", Suits.Clubs)
            Assert.True(CBool(Driver.Invoke("Validate_PlayerCard", CShort(TableDriver.Index("9C")))))
            ' The leader may play anything.
            Driver.SetField("PlayerLeading", Players.South)
            Driver.SetField("StartSuit", Suits.Spades)
            ' StartSuit does not bind the leader, so South may play a heart although spades are
            ' set.
            Assert.True(CBool(Driver.Invoke("Validate_PlayerCard", CShort(TableDriver.Index("9H")))))
        End Using
    End Sub

    <Fact>
    Public Sub LeaderLeadsTheLeftBowerOnlyOnceTheRightBowerIsPlayed()
        For Each RightBowerPlayed As Boolean In {True, False}
            Using Driver As New TableDriver()
                Dim Cards As PlayingCard() = Trumped(Driver, Suits.Spades)
                Driver.ClearHands()
                ' The two runs differ only in the right bower's played flag.
                Cards(TableDriver.Index("JS")).CardPlayed = RightBowerPlayed
                Driver.Hold(CardWhere.HandW, "JC", "9H", "10H", "9D", "10D")
                ' West's one trump is the left bower; with the right bower gone it is the top
                ' trump and is led, otherwise it stays in hand.
                Driver.Invoke("PlayFirstCard", Players.West)
                Assert.Equal(RightBowerPlayed, Cards(TableDriver.Index("JC")).CardPlayed)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub FollowerThatCannotBeatTheLeadPlaysItsPlainJackBeforeItsQueen()
        Using Driver As New TableDriver()
            Dim Cards As PlayingCard() = Trumped(Driver, Suits.Spades)
            Driver.ClearHands()
            Driver.Hold(CardWhere.HandN, "QH", "JH", "9C", "9D", "10D")
            Driver.SetField("PlayerLeading", Players.West)
            Driver.SetField("PlayingSecond", Players.North)
            ' West leads AH, and none of North's hearts can beat it.
            Driver.SetField("StartCard", TableDriver.Index("AH"))
            Driver.SetField("StartSuit", Suits.Hearts)
            Driver.Invoke("PlayTheCard", Players.West, CShort(TableDriver.Index("AH")), CByte(1))
            ' North follows with a heart; JH is a plain jack with spades trump and goes before the
            ' higher queen.
            Driver.Invoke("PlaySecondCard", Players.North)
            Assert.True(Cards(TableDriver.Index("JH")).CardPlayed)
            Assert.False(Cards(TableDriver.Index("QH")).CardPlayed)
        End Using
    End Sub

    <Fact>
    Public Sub ComputerPicksUpAt85PointsForTheProposedSuitOnly()
        Using Driver As New TableDriver()
            Driver.ClearHands()
            ' The comment's example: jack of diamonds 35, jack of hearts 31, ace of clubs 10,
            ' king of spades 5 and queen of clubs 4.
            Driver.Hold(CardWhere.HandW, "JD", "JH", "AC", "KS", "QC")
            ' With diamonds trump this is 35 + 31 + 10 + 5 + 4 = 85.
            Assert.Equal(85S, CShort(Driver.Invoke("GetPointsTrumps", CardWhere.HandW, Suits.Diamonds)))
            Driver.SetField("ProposedTrump", Suits.Diamonds)
            ' 85 is enough to order up diamonds.
            Assert.True(CBool(Driver.Invoke("ComputerPicup", Players.West)))
            Driver.SetField("ProposedTrump", Suits.Clubs)
            ' With clubs proposed, West does not pick up, so the 85 counted only for diamonds.
            Assert.False(CBool(Driver.Invoke("ComputerPicup", Players.West)))
        End Using
    End Sub

    <Fact>
    Public Sub DealerDropsItsLowestNonTrumpAndKeepsTheLeftBower()
        Using Driver As New TableDriver()
            Trumped(Driver, Suits.Spades)
            Driver.ClearHands()
            Driver.Hold(CardWhere.HandW, "9S", "10S", "JC", "AS", "AH")
            ' AH is the only card that is not a trump, since JC is the left bower with spades
            ' trump.
            Assert.Equal(TableDriver.Index("AH"), CInt(Driver.Invoke("GetLowestToSwap", Players.West)))
            ' With trumps only, the lowest trump goes.
            Driver.Hold(CardWhere.TheDeck, "AH")
            Driver.Hold(CardWhere.HandW, "KS")
            ' With AH back in the deck and KS added, West holds 9S, 10S, JC, AS and KS.
            Assert.Equal(TableDriver.Index("9S"), CInt(Driver.Invoke("GetLowestToSwap", Players.West)))
        End Using
    End Sub

    <Fact>
    Public Sub ANewHandStartsWithEveryCardUnplayedInTheDeck()
        Using Driver As New TableDriver()
            Trumped(Driver, Suits.Hearts)
            Dim Cards As PlayingCard() = Driver.Cards
            For i As Integer = 1 To 24
                ' Every card is marked held and played, so the reset has to change all 24.
                Cards(i).Position = CardWhere.HandE
                Cards(i).CardPlayed = True
            Next
            Driver.Invoke("ClearGameStillOn")
            ' The reset clears the trump suit as well.
            Assert.Equal(Suits.NoSuit, CType(Driver.GetField("Trumps"), Suits))
            For i As Integer = 1 To 24
                Assert.Equal(CardWhere.TheDeck, Cards(i).Position)
                Assert.False(Cards(i).CardPlayed)
            Next
        End Using
    End Sub

End Class
