' Lays out dealt cards on the table form by pairing each card record Cards(z) with the picture
' control TheCards(z) at the same index, for indexes 1 to 24. Dealing one card runs through a
' MoveCard method: GetSingleCard picks an index, the card's Position is set to a hand, an optional
' two-step animation and sound play, and SortHand then redraws that whole hand. East, West and
' North are drawn face-down in fixed rows or columns. South is drawn face-up and, when Trumps
' holds a suit, grouped by suit with the trump Jack moved to the end of the trump group. The code
' shares the Cards and TheCards arrays, the Trumps value and the DelayMS pause length.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes five passes over all 24 slots, so the left-to-right order comes from the order of the
    ''' passes, not from array order: Diamonds other than the Jack, then the Jack of Diamonds, then
    ''' Clubs, Hearts and Spades. InitializeCards runs before any card is placed.
    ''' </summary>
    Public Sub SortHandSDiamondsTrumps()
        'Sorts the South Hand with Diamonds Trumps

        InitializeCards()
        ' Each South card goes at y 511, starting at x 154 and moving 75 to the right per card, so
        ' a five-card hand sits at x 154, 229, 304, 379 and 454.
        Dim SouthX As Short = 154
        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Diamonds Then
                    If Cards(z).Rank <> Ranks.Jack Then
                        TheCards(z).Location = New Point(SouthX, 511)
                        TheCards(z).Image = Cards(z).CardImage
                        ' Cards are brought to the front in placement order, so where two cards
                        ' overlap, the one further right is drawn on top.
                        TheCards(z).BringToFront()
                        TheCards(z).Visible = True
                        ' Update repaints the control at once, so each card appears as it is
                        ' placed rather than when the whole layout finishes.
                        TheCards(z).Update()
                        SouthX += 75
                    End If
                End If
            End If
        Next

        ' This pass takes only the trump Jack, so it lands right after the other Diamonds. For
        ' example, with the 9 and Queen of Diamonds, the 9 is at 154, the Queen at 229 and the
        ' Jack at 304.
        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Diamonds Then
                    If Cards(z).Rank = Ranks.Jack Then
                        TheCards(z).Location = New Point(SouthX, 511)
                        TheCards(z).Image = Cards(z).CardImage
                        TheCards(z).BringToFront()
                        TheCards(z).Visible = True
                        TheCards(z).Update()
                        SouthX += 75
                    End If
                End If
            End If
        Next

        ' The remaining suits follow in the same Clubs, Hearts, Spades order used by the other
        ' trump layouts.
        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Clubs Then
                    TheCards(z).Location = New Point(SouthX, 511)
                    TheCards(z).Image = Cards(z).CardImage
                    TheCards(z).BringToFront()
                    TheCards(z).Visible = True
                    TheCards(z).Update()
                    SouthX += 75
                End If
            End If
        Next

        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Hearts Then
                    TheCards(z).Location = New Point(SouthX, 511)
                    TheCards(z).Image = Cards(z).CardImage
                    TheCards(z).BringToFront()
                    TheCards(z).Visible = True
                    TheCards(z).Update()
                    SouthX += 75
                End If
            End If
        Next

        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Spades Then
                    TheCards(z).Location = New Point(SouthX, 511)
                    TheCards(z).Image = Cards(z).CardImage
                    TheCards(z).BringToFront()
                    TheCards(z).Visible = True
                    TheCards(z).Update()
                    SouthX += 75
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps the suit order Diamonds, Clubs, Hearts, Spades, so the Spades trump group ends up
    ''' rightmost. Its own Jack is held back to the very end of the hand.
    ''' </summary>
    Public Sub SortHandSSpadesTrumps()
        'Sorts the South Hand with Spades Trumps

        InitializeCards()
        Dim SouthX As Short = 154
        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Diamonds Then
                    TheCards(z).Location = New Point(SouthX, 511)
                    TheCards(z).Image = Cards(z).CardImage
                    TheCards(z).BringToFront()
                    TheCards(z).Visible = True
                    TheCards(z).Update()
                    SouthX += 75
                End If
            End If
        Next

        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Clubs Then
                    TheCards(z).Location = New Point(SouthX, 511)
                    TheCards(z).Image = Cards(z).CardImage
                    TheCards(z).BringToFront()
                    TheCards(z).Visible = True
                    TheCards(z).Update()
                    SouthX += 75
                End If
            End If
        Next

        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Hearts Then
                    TheCards(z).Location = New Point(SouthX, 511)
                    TheCards(z).Image = Cards(z).CardImage
                    TheCards(z).BringToFront()
                    TheCards(z).Visible = True
                    TheCards(z).Update()
                    SouthX += 75
                End If
            End If
        Next

        ' The Jack of Spades is skipped here and placed by the next pass, which makes it the last
        ' card on the right.
        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Spades Then
                    If Cards(z).Rank <> Ranks.Jack Then
                        TheCards(z).Location = New Point(SouthX, 511)
                        TheCards(z).Image = Cards(z).CardImage
                        TheCards(z).BringToFront()
                        TheCards(z).Visible = True
                        TheCards(z).Update()
                        SouthX += 75
                    End If
                End If
            End If
        Next

        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Spades Then
                    If Cards(z).Rank = Ranks.Jack Then
                        TheCards(z).Location = New Point(SouthX, 511)
                        TheCards(z).Image = Cards(z).CardImage
                        TheCards(z).BringToFront()
                        TheCards(z).Visible = True
                        TheCards(z).Update()
                        SouthX += 75
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lays out Diamonds, then Clubs, then Hearts other than the Jack, then the Jack of Hearts,
    ''' then Spades. The trump group stays in its usual suit slot, with its Jack moved to the end of
    ''' that group.
    ''' </summary>
    Public Sub SortHandSHeartsTrumps()
        'Sorts the South Hand with Hearts Trumps

        InitializeCards()
        Dim SouthX As Short = 154
        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Diamonds Then
                    TheCards(z).Location = New Point(SouthX, 511)
                    TheCards(z).Image = Cards(z).CardImage
                    TheCards(z).BringToFront()
                    TheCards(z).Visible = True
                    TheCards(z).Update()
                    SouthX += 75
                End If
            End If
        Next

        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Clubs Then
                    TheCards(z).Location = New Point(SouthX, 511)
                    TheCards(z).Image = Cards(z).CardImage
                    TheCards(z).BringToFront()
                    TheCards(z).Visible = True
                    TheCards(z).Update()
                    SouthX += 75
                End If
            End If
        Next

        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Hearts Then
                    If Cards(z).Rank <> Ranks.Jack Then
                        TheCards(z).Location = New Point(SouthX, 511)
                        TheCards(z).Image = Cards(z).CardImage
                        TheCards(z).BringToFront()
                        TheCards(z).Visible = True
                        TheCards(z).Update()
                        SouthX += 75
                    End If
                End If
            End If
        Next

        ' Placing the Jack between the Hearts pass and the Spades pass keeps it next to the other
        ' Hearts instead of after the Spades.
        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Hearts Then
                    If Cards(z).Rank = Ranks.Jack Then
                        TheCards(z).Location = New Point(SouthX, 511)
                        TheCards(z).Image = Cards(z).CardImage
                        TheCards(z).BringToFront()
                        TheCards(z).Visible = True
                        TheCards(z).Update()
                        SouthX += 75
                    End If
                End If
            End If
        Next

        For z As Short = 1 To 24
            If Cards(z).Position = CardWhere.HandS Then
                If Cards(z).TheSuit = Suits.Spades Then
                    TheCards(z).Location = New Point(SouthX, 511)
                    TheCards(z).Image = Cards(z).CardImage
                    TheCards(z).BringToFront()
                    TheCards(z).Visible = True
                    TheCards(z).Update()
                    SouthX += 75
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Redraws every card whose Position matches the given player, working from the current
    ''' Position values each time. Because it is called after every dealt card, the hand is laid out
    ''' again as it grows. The East, West and North hands always show the card back image, so their
    ''' faces stay hidden.
    ''' </summary>
    Private Sub SortHand(ByVal WhichBot As Players)
        Dim BotX As Short
        'Sorts the Hands

        Select Case WhichBot
            Case Players.East
                ' East is a column at x 600 that starts at y 119 and steps 55 down per card; the
                ' third East card lands at y 229.
                BotX = 119
                For z As Short = 1 To 24
                    If Cards(z).Position = CardWhere.HandE Then
                        TheCards(z).Location = New Point(600, BotX)
                        TheCards(z).Image = My.Resources.CardBack
                        TheCards(z).Visible = True
                        TheCards(z).BringToFront()
                        TheCards(z).Update()
                        BotX += 55
                    End If
                Next

            Case Players.West
                ' West uses the same rows as East, but at x 60 on the left side.
                BotX = 119
                For z As Short = 1 To 24
                    If Cards(z).Position = CardWhere.HandW Then
                        TheCards(z).Location = New Point(60, BotX)
                        TheCards(z).Image = My.Resources.CardBack
                        TheCards(z).Visible = True
                        TheCards(z).BringToFront()
                        TheCards(z).Update()
                        BotX += 55
                    End If
                Next

            Case Players.North
                ' North is a row at y 50 that starts at x 190 and steps 65 right per card, a
                ' tighter spacing than South's 75.
                BotX = 190
                For z As Short = 1 To 24
                    If Cards(z).Position = CardWhere.HandN Then
                        TheCards(z).Location = New Point(BotX, 50)
                        TheCards(z).Image = My.Resources.CardBack
                        TheCards(z).Visible = True
                        TheCards(z).BringToFront()
                        TheCards(z).Update()
                        BotX += 65
                    End If
                Next

            Case Players.South
                ' The South layout is chosen by Trumps. Each trump variant calls InitializeCards
                ' first, but the no-trump branch below does not.
                If Trumps = Suits.Diamonds Then
                    SortHandSDiamondsTrumps()
                ElseIf Trumps = Suits.Hearts Then
                    SortHandSHeartsTrumps()
                ElseIf Trumps = Suits.Clubs Then
                    SortHandSClubsTrumps()
                ElseIf Trumps = Suits.Spades Then
                    SortHandSSpadesTrumps()
                Else
                    'Sorts the South Hand with No Trumps Called
                    Dim playerX As Short = 154
                    ' With no trump suit, South cards are placed in array index order without
                    ' grouping by suit, using the same start point and spacing as the trump
                    ' layouts.
                    For z As Short = 1 To 24
                        If Cards(z).Position = CardWhere.HandS Then
                            TheCards(z).Location = New Point(playerX, 511)
                            TheCards(z).Image = Cards(z).CardImage
                            TheCards(z).Visible = True
                            TheCards(z).BringToFront()
                            TheCards(z).Update()
                            playerX += 75
                        End If
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Deals one card to West. DelayMS is held at 5 during the short animation pauses and left at
    ''' 150 when the method returns.
    ''' </summary>
    Private Sub MoveCardWest()

        'Move a single card....and sort the deck for the West player
        DelayMS = 5
        Dim cardnum As Integer

        'Set the card for position
        cardnum = GetSingleCard()
        ' Position must be set before SortHand runs, because SortHand finds the hand's cards only
        ' by Position. If it were not set, the new card would not be laid out.
        Cards(cardnum).Position = CardWhere.HandW

        'If the animation option is on...then animate the card
        If My.Settings.AnimOn Then
            ' Shows the card at the table centre (355, 315), pauses, then moves it toward West at
            ' (176, 259) and pauses again. SortHand then moves it to its final slot.
            TheCards(cardnum).Visible = True
            TheCards(cardnum).Location = New Point(355, 315)
            TheCards(cardnum).BringToFront()
            PauseIt()
            TheCards(cardnum).Visible = True
            TheCards(cardnum).Location = New Point(176, 259)
            TheCards(cardnum).BringToFront()
            PauseIt()

            'If the sound is on...play the card sound
            If My.Settings.SoundOn Then
                ' Sound is only checked inside the animation branch, so no card sound plays when
                ' animation is off, whatever the sound setting.
                CardSndSlow()
            End If
        End If

        'Sort the deck
        SortHand(Players.West)
        ' After a West card, the delay is reset to a fixed 150.
        DelayMS = 150
    End Sub
    ''' <summary>
    ''' Deals one card to North, following the same steps as MoveCardWest with a different hand and
    ''' a different animation target.
    ''' </summary>
    Private Sub MoveCardNorth()

        'Move a single card....and sort the deck for the North player
        DelayMS = 5
        Dim cardnum As Integer

        'Set the card for position
        cardnum = GetSingleCard()
        Cards(cardnum).Position = CardWhere.HandN

        'If the animation option is on...then animate the card
        If My.Settings.AnimOn Then
            TheCards(cardnum).Visible = True
            TheCards(cardnum).Location = New Point(355, 315)
            TheCards(cardnum).BringToFront()
            PauseIt()
            ' The second animation step moves the card up from the centre toward North.
            TheCards(cardnum).Location = New Point(355, 200)
            TheCards(cardnum).BringToFront()

            PauseIt()

            'If the sound is on...play the card sound
            If My.Settings.SoundOn Then
                CardSndSlow()
            End If
        End If

        'Sort the deck
        SortHand(Players.North)
        DelayMS = 150
    End Sub
    ''' <summary>
    ''' Deals one card to East, following the same steps as the other bot deal methods.
    ''' </summary>
    Private Sub MoveCardEast()

        'Move a single card....and sort the deck for the East player
        DelayMS = 5
        Dim cardnum As Integer

        'Set the card for position
        cardnum = GetSingleCard()
        Cards(cardnum).Position = CardWhere.HandE

        'If the animation option is on...then animate the card
        If My.Settings.AnimOn Then
            TheCards(cardnum).Visible = True
            TheCards(cardnum).Location = New Point(355, 315)
            TheCards(cardnum).BringToFront()
            PauseIt()
            ' The second animation step moves the card right from the centre toward East.
            TheCards(cardnum).Location = New Point(450, 315)
            TheCards(cardnum).BringToFront()
            PauseIt()

            'If the sound is on...play the card sound
            If My.Settings.SoundOn Then
                CardSndSlow()
            End If
        End If

        'Sort the deck
        SortHand(Players.East)
        DelayMS = 150
    End Sub
    ''' <summary>
    ''' Deals one card to South. Through SortHand, the card's final place depends on the current
    ''' Trumps value.
    ''' </summary>
    Private Sub MoveCardSouth()

        'Move a single card....and sort the deck for the South player...(after a trump suit has been declared
        DelayMS = 5
        Dim cardnum As Integer

        'Set the card for position
        cardnum = GetSingleCard()
        Cards(cardnum).Position = CardWhere.HandS

        'If the animation option is on...then animate the card
        If My.Settings.AnimOn Then
            TheCards(cardnum).Visible = True
            TheCards(cardnum).Location = New Point(355, 315)
            TheCards(cardnum).BringToFront()
            PauseIt()
            ' The second animation step moves the card down from the centre toward the South row.
            TheCards(cardnum).Location = New Point(355, 350)
            TheCards(cardnum).BringToFront()
            PauseIt()

            'If the sound is on...play the card sound
            If My.Settings.SoundOn Then
                CardSndSlow()
            End If
        End If

        'Sort the deck
        SortHand(Players.South)
        ' Unlike the bot deal methods, this restores the delay from the Speed setting rather than
        ' to 150.
        DelayMS = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Builds one status message from the suit text and the starting player's text, and passes it
    ''' to UpdateStatus with a second argument of 1.
    ''' </summary>
    Private Sub AnnounceProposedSuit(ByVal TheSuit As String, ByVal StartWho As String)
        UpdateStatus("Proposed Trump suit is " & TheSuit & " and bidding will now commence starting with " & StartWho, 1)
    End Sub


End Class
