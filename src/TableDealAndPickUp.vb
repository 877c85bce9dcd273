' Deals a new round to four seats from the 24-card deck, turns up one card to propose trumps and
' collects first-round bids. It also lets the dealer take that up-card in exchange for a discard.
' DealTheCards resets and shuffles, deals, and stores the turned card's index in UpCard and its
' suit in ProposedTrump. It then calls GetFirstRoundBids, which sets the Maker flag for the side
' that accepts, and goes on to PlayHand, or to GetSuitWantedTrumps when everyone passes.
' ActionSwappingCards reads Dealer and the UpCard left by the deal. It uses GetLowestToSwap to
' pick a computer dealer's discard and PickUpTrumpAndDrop to move both cards. All methods share
' the Cards data array and the TheCards picture array, indexed 1 to 24 by the same card number.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    'subs or functions
    Private Sub DealTheCards()
        ' These four calls must finish before any card moves, because the deal below branches on
        ' Dealer and draws from the deck they prepare.
        ClearTable()
        SortDeck()
        PlayShuffle()
        SelectDealer()
        GameStarted = True
        ' HandNumber goes up once per deal before it is shown, so a count that starts at 0 shows
        ' Round No. 1 on the first deal.
        HandNumber = HandNumber + 1
        ' Dealing starts with the seat after Dealer in the order West, North, East, South. Each
        ' branch gives packets of 2-3-2-3 and then 3-2-3-2, so every seat ends with five cards and
        ' 20 cards leave the deck. With Dealer West, North gets 2+3, East 3+2, South 2+3 and West
        ' 3+2. The final Else branch covers Dealer South and any other value.
        LblRndNumber.Text = " Round No. " & HandNumber.ToString
        'now deal cards
        If Dealer = Players.West Then
            'deal 2 to North
            MoveCardNorth()
            MoveCardNorth()
            'deal 3 to East
            MoveCardEast()
            MoveCardEast()
            MoveCardEast()
            'deal 2 to South
            MoveCardSouth()
            MoveCardSouth()
            'deal 3 to West
            MoveCardWest()
            MoveCardWest()
            MoveCardWest()
            'deal 3 to North
            MoveCardNorth()
            MoveCardNorth()
            MoveCardNorth()
            'deal 2 to East
            MoveCardEast()
            MoveCardEast()
            'deal 3 to South
            MoveCardSouth()
            MoveCardSouth()
            MoveCardSouth()
            'deal 2 to West
            MoveCardWest()
            MoveCardWest()
        ElseIf Dealer = Players.North Then
            'deal 2 to East
            MoveCardEast()
            MoveCardEast()
            'deal 3 to South
            MoveCardSouth()
            MoveCardSouth()
            MoveCardSouth()
            'deal 2 to West
            MoveCardWest()
            MoveCardWest()
            'deal 3 to North
            MoveCardNorth()
            MoveCardNorth()
            MoveCardNorth()
            'deal 3 to East
            MoveCardEast()
            MoveCardEast()
            MoveCardEast()
            'deal 2 to South
            MoveCardSouth()
            MoveCardSouth()
            'deal 3 to West
            MoveCardWest()
            MoveCardWest()
            MoveCardWest()
            'deal 2 to North
            MoveCardNorth()
            MoveCardNorth()
        ElseIf Dealer = Players.East Then
            'deal 2 to South
            MoveCardSouth()
            MoveCardSouth()
            'deal 3 to West
            MoveCardWest()
            MoveCardWest()
            MoveCardWest()
            'deal 2 to North
            MoveCardNorth()
            MoveCardNorth()
            'deal 3 to East
            MoveCardEast()
            MoveCardEast()
            MoveCardEast()
            'deal 3 to South
            MoveCardSouth()
            MoveCardSouth()
            MoveCardSouth()
            'deal 2 to West
            MoveCardWest()
            MoveCardWest()
            'deal 3 to North
            MoveCardNorth()
            MoveCardNorth()
            MoveCardNorth()
            'deal 2 to East
            MoveCardEast()
            MoveCardEast()
        Else
            'deal 2 to West
            MoveCardWest()
            MoveCardWest()
            'deal 3 to North
            MoveCardNorth()
            MoveCardNorth()
            MoveCardNorth()
            'deal 2 to East
            MoveCardEast()
            MoveCardEast()
            'deal 3 to South
            MoveCardSouth()
            MoveCardSouth()
            MoveCardSouth()
            'deal 3 to West
            MoveCardWest()
            MoveCardWest()
            MoveCardWest()
            'deal 2 to North
            MoveCardNorth()
            MoveCardNorth()
            'deal 3 to East
            MoveCardEast()
            MoveCardEast()
            MoveCardEast()
            'deal 2 to South
            MoveCardSouth()
            MoveCardSouth()
        End If
        ' The turned card is shown face up at (555,450). Its suit becomes the proposed trump, and
        ' its index is kept in UpCard for PickUpTrumpAndDrop and for turning it face down if all
        ' players pass.
        Dim ACard As Integer = GetSingleCard()
        TheCards(ACard).Image = Cards(ACard).CardImage
        TheCards(ACard).Location = New Point(555, 450)
        TheCards(ACard).Visible = True
        TheCards(ACard).BringToFront()
        ProposedTrump = Cards(ACard).TheSuit
        UpCard = ACard
        'show the rest of the deck face down
        Dim DeckX As Short = 640
        ' Only cards whose Position is still TheDeck are drawn here, so dealt cards stay where the
        ' MoveCard calls put them.
        For DeckCard As Short = 1 To 24
            If Cards(DeckCard).Position = CardWhere.TheDeck And DeckCard <> ACard Then
                TheCards(DeckCard).Image = My.Resources.CardBack
                TheCards(DeckCard).Location = New Point(DeckX, 450)
                TheCards(DeckCard).Visible = True
                TheCards(DeckCard).BringToFront()
                DeckX = DeckX + 15
            End If
        Next
        'display ProposedTrump        
        If ProposedTrump = Suits.Diamonds Then
            ' Each suit block sets the up-card tooltip and announces the suit under the name of
            ' PlayerLeading, not the dealer. If PlayerLeading matches none of the four seats, only
            ' the tooltip is set.
            ToolTip1.SetToolTip(TheCards(ACard), "Up-card is " & Cards(UpCard).DisplayName & " suit is Diamonds - proposed for Trumps.")
            If PlayerLeading = Players.South Then
                AnnounceProposedSuit("Diamonds", My.Settings.PlayersName)
            ElseIf PlayerLeading = Players.West Then
                AnnounceProposedSuit("Diamonds", My.Settings.WestName)
            ElseIf PlayerLeading = Players.North Then
                AnnounceProposedSuit("Diamonds", My.Settings.PartnerName)
            ElseIf PlayerLeading = Players.East Then
                AnnounceProposedSuit("Diamonds", My.Settings.EastName)
            End If
        End If
        If ProposedTrump = Suits.Clubs Then
            ToolTip1.SetToolTip(TheCards(ACard), "Up-card is " & Cards(UpCard).DisplayName & " suit is Clubs - proposed for Trumps.")
            If PlayerLeading = Players.South Then
                AnnounceProposedSuit("Clubs", My.Settings.PlayersName)
            ElseIf PlayerLeading = Players.West Then
                AnnounceProposedSuit("Clubs", My.Settings.WestName)
            ElseIf PlayerLeading = Players.North Then
                AnnounceProposedSuit("Clubs", My.Settings.PartnerName)
            ElseIf PlayerLeading = Players.East Then
                AnnounceProposedSuit("Clubs", My.Settings.EastName)
            End If
        End If
        If ProposedTrump = Suits.Hearts Then
            ToolTip1.SetToolTip(TheCards(ACard), "Up-card is " & Cards(UpCard).DisplayName & " suit is Hearts - proposed for Trumps.")
            If PlayerLeading = Players.South Then
                AnnounceProposedSuit("Hearts", My.Settings.PlayersName)
            ElseIf PlayerLeading = Players.West Then
                AnnounceProposedSuit("Hearts", My.Settings.WestName)
            ElseIf PlayerLeading = Players.North Then
                AnnounceProposedSuit("Hearts", My.Settings.PartnerName)
            ElseIf PlayerLeading = Players.East Then
                AnnounceProposedSuit("Hearts", My.Settings.EastName)
            End If
        End If
        If ProposedTrump = Suits.Spades Then
            ToolTip1.SetToolTip(TheCards(ACard), "Up-card is " & Cards(UpCard).DisplayName & " suit is Spades - proposed for Trumps.")
            ' Only in the Spades case are the four seat labels rewritten, with " Bidder" added to
            ' the leading player's name and the other three set to their plain names.
            If PlayerLeading = Players.South Then
                AnnounceProposedSuit("Spades", My.Settings.PlayersName)
                LblSname.Text = My.Settings.PlayersName & " Bidder"
                LblName.Text = My.Settings.PartnerName
                lblWname.Text = My.Settings.WestName
                LblEName.Text = My.Settings.EastName
            ElseIf PlayerLeading = Players.West Then
                AnnounceProposedSuit("Spades", My.Settings.WestName)
                LblSname.Text = My.Settings.PlayersName
                LblName.Text = My.Settings.PartnerName
                lblWname.Text = My.Settings.WestName & " Bidder"
                LblEName.Text = My.Settings.EastName
            ElseIf PlayerLeading = Players.North Then
                AnnounceProposedSuit("Spades", My.Settings.PartnerName)
                LblSname.Text = My.Settings.PlayersName
                LblName.Text = My.Settings.PartnerName & " Bidder"
                lblWname.Text = My.Settings.WestName
                LblEName.Text = My.Settings.EastName
            ElseIf PlayerLeading = Players.East Then
                AnnounceProposedSuit("Spades", My.Settings.EastName)
                LblSname.Text = My.Settings.PlayersName
                LblName.Text = My.Settings.PartnerName
                lblWname.Text = My.Settings.WestName
                LblEName.Text = My.Settings.EastName & " Bidder"
            End If
        End If
        ' Both outcomes end in PlayHand. When every seat passes, the up-card is first turned face
        ' down and GetSuitWantedTrumps runs before play.
        If GetFirstRoundBids(PlayerLeading) = True Then
            'a bid made so play hand
            PlayHand()
        Else
            UpdateStatus("All players passed for 'Pick It Up', choice of trumps will be offered.", 1)
            TheCards(UpCard).Image = My.Resources.CardBack
            GetSuitWantedTrumps()
            PlayHand()
        End If
    End Sub
    ''' <summary>
    ''' Asks seats in turn, starting at ThePlayerToStart and going West, North, East, South around
    ''' the table, and stops at the first GetBidWho that returns True. Maker(1) marks the
    ''' North/South side and Maker(2) the West/East side. For example, starting at East: if East
    ''' passes and South accepts, Maker(1) becomes True, the function returns True, and West and
    ''' North are never asked. This function only ever sets a Maker entry to True and never clears
    ''' one.
    ''' </summary>
    Private Function GetFirstRoundBids(ByVal ThePlayerToStart As Players) As Boolean
        Select Case ThePlayerToStart
            Case Players.West
                If GetBidWho(Players.West) = True Then
                    GetFirstRoundBids = True
                    Maker(2) = True 'WE set to SW
                    Exit Function
                Else
                    If GetBidWho(Players.North) = True Then
                        GetFirstRoundBids = True
                        Maker(1) = True 'NE set to NP
                        Exit Function
                    Else
                        If GetBidWho(Players.East) = True Then
                            GetFirstRoundBids = True
                            Maker(2) = True 'EW = SW
                            Exit Function
                        Else
                            If GetBidWho(Players.South) = True Then
                                GetFirstRoundBids = True
                                Maker(1) = True 'SN=NP
                                Exit Function
                            End If
                        End If
                    End If
                End If
            Case Players.North
                If GetBidWho(Players.North) = True Then
                    GetFirstRoundBids = True
                    Maker(1) = True 'NE set to NP
                    Exit Function
                Else
                    If GetBidWho(Players.East) = True Then
                        GetFirstRoundBids = True
                        Maker(2) = True 'EW = SW
                        Exit Function
                    Else
                        If GetBidWho(Players.South) = True Then
                            GetFirstRoundBids = True
                            Maker(1) = True 'SN= NP
                            Exit Function
                        Else
                            If GetBidWho(Players.West) = True Then
                                GetFirstRoundBids = True
                                Maker(2) = True 'WE = SW
                                Exit Function
                            End If
                        End If
                    End If

                End If
            Case Players.East
                If GetBidWho(Players.East) = True Then
                    GetFirstRoundBids = True
                    Maker(2) = True 'EW = SW
                    Exit Function
                Else
                    If GetBidWho(Players.South) = True Then
                        GetFirstRoundBids = True
                        Maker(1) = True 'SN= NP
                        Exit Function
                    Else
                        If GetBidWho(Players.West) = True Then
                            GetFirstRoundBids = True
                            Maker(2) = True 'WE = SW
                            Exit Function
                        Else
                            If GetBidWho(Players.North) = True Then
                                GetFirstRoundBids = True
                                Maker(1) = True 'NE set to NP
                                Exit Function
                            End If
                        End If
                    End If
                End If
            Case Players.South
                If GetBidWho(Players.South) = True Then
                    GetFirstRoundBids = True
                    Maker(1) = True 'SN= NP
                    Exit Function
                Else
                    If GetBidWho(Players.West) = True Then
                        GetFirstRoundBids = True
                        Maker(2) = True 'WE = SW
                        Exit Function
                    Else
                        If GetBidWho(Players.North) = True Then
                            GetFirstRoundBids = True
                            Maker(1) = True 'NE set to NP
                            Exit Function
                        Else
                            If GetBidWho(Players.East) = True Then
                                GetFirstRoundBids = True
                                Maker(2) = True 'EW = SW
                                Exit Function
                            End If
                        End If
                    End If
                End If

        End Select
        ' Reached only when all four seats passed, or when ThePlayerToStart is not one of the four
        ' seats and no one was asked.
        GetFirstRoundBids = False
    End Function
    ''' <summary>
    ''' Shows the large suit image on the trumps label of the given seat. The label is made visible
    ''' even when TheSuit matches none of the four suits, in which case its previous image stays.
    ''' </summary>
    Private Sub PlacePlayersTrumps(ByVal Who As Players, ByVal TheSuit As Suits)
        Select Case Who
            Case Players.South
                LblSouthTrumps.Visible = True
                If TheSuit = Suits.Diamonds Then
                    LblSouthTrumps.Image = My.Resources.DiamondsBig
                ElseIf TheSuit = Suits.Clubs Then
                    LblSouthTrumps.Image = My.Resources.ClubsBig
                ElseIf TheSuit = Suits.Hearts Then
                    LblSouthTrumps.Image = My.Resources.HeartsBig
                ElseIf TheSuit = Suits.Spades Then
                    LblSouthTrumps.Image = My.Resources.SpadesBig
                End If
            Case Players.West
                LblWestTrumps.Visible = True
                If TheSuit = Suits.Diamonds Then
                    LblWestTrumps.Image = My.Resources.DiamondsBig
                ElseIf TheSuit = Suits.Clubs Then
                    LblWestTrumps.Image = My.Resources.ClubsBig
                ElseIf TheSuit = Suits.Hearts Then
                    LblWestTrumps.Image = My.Resources.HeartsBig
                ElseIf TheSuit = Suits.Spades Then
                    LblWestTrumps.Image = My.Resources.SpadesBig
                End If
            Case Players.North
                LblNorthTrumps.Visible = True
                If TheSuit = Suits.Diamonds Then
                    LblNorthTrumps.Image = My.Resources.DiamondsBig
                ElseIf TheSuit = Suits.Clubs Then
                    LblNorthTrumps.Image = My.Resources.ClubsBig
                ElseIf TheSuit = Suits.Hearts Then
                    LblNorthTrumps.Image = My.Resources.HeartsBig
                ElseIf TheSuit = Suits.Spades Then
                    LblNorthTrumps.Image = My.Resources.SpadesBig
                End If
            Case Players.East
                LblEastTrumps.Visible = True
                If TheSuit = Suits.Diamonds Then
                    LblEastTrumps.Image = My.Resources.DiamondsBig
                ElseIf TheSuit = Suits.Clubs Then
                    LblEastTrumps.Image = My.Resources.ClubsBig
                ElseIf TheSuit = Suits.Hearts Then
                    LblEastTrumps.Image = My.Resources.HeartsBig
                ElseIf TheSuit = Suits.Spades Then
                    LblEastTrumps.Image = My.Resources.SpadesBig
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Chooses a card for Who to discard and returns its index, or 0 when Who holds no cards. It
    ''' first scans non-trump cards by rank Nine, Ten, Jack, Queen, King, Ace and returns the first
    ''' match, so among equal ranks the lowest index wins. Only then does it consider trump cards,
    ''' in the order Nine, Ten, Queen, King, Ace, with Jack last. Matching Position against Who
    ''' relies on each Players value equalling the CardWhere value of that seat's hand.
    ''' </summary>
    Private Function GetLowestToSwap(ByVal Who As Players) As Integer
        GetLowestToSwap = 0
        Dim G As Short = 1
        For G = 1 To 24
            ' With Trumps = Spades and a hand of 9S, KD, JH, QS, AC, there is no non-trump Nine or
            ' Ten, so this scan finds nothing and the Jack scan returns JH.
            If Cards(G).Position = Who And Cards(G).TheSuit <> Trumps Then
                If Cards(G).Rank = Ranks.Nine Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who And Cards(G).TheSuit <> Trumps Then
                If Cards(G).Rank = Ranks.Ten Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who And Cards(G).TheSuit <> Trumps Then
                If Cards(G).Rank = Ranks.Jack Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who And Cards(G).TheSuit <> Trumps Then
                If Cards(G).Rank = Ranks.Queen Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who And Cards(G).TheSuit <> Trumps Then
                If Cards(G).Rank = Ranks.King Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who And Cards(G).TheSuit <> Trumps Then
                If Cards(G).Rank = Ranks.Ace Then
                    Return G
                End If
            End If
        Next
        'non trumps already checked
        'allow to drop from the trump suit, nine first
        For G = 1 To 24
            ' Every non-trump card was already rejected above, so any card Who still holds here is
            ' a trump. A trump Jack is only returned if no other trump rank is held.
            If Cards(G).Position = Who Then
                If Cards(G).Rank = Ranks.Nine Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who Then
                If Cards(G).Rank = Ranks.Ten Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who Then
                If Cards(G).Rank = Ranks.Queen Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who Then
                If Cards(G).Rank = Ranks.King Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who Then
                If Cards(G).Rank = Ranks.Ace Then
                    Return G
                End If
            End If
        Next
        For G = 1 To 24
            If Cards(G).Position = Who Then
                If Cards(G).Rank = Ranks.Jack Then
                    Return G
                End If
            End If
        Next
        ' Still 0 here, which callers pass on as a card index without checking.
        Return GetLowestToSwap
    End Function
    ''' <summary>
    ''' Moves the dropped card face down via (300,300) to the deck pile at (570,450), then moves the
    ''' up-card to (300,300) and gives it to the dealer's hand and re-sorts that hand. During this,
    ''' each PauseIt waits an extra 500 ms over the speed setting, so every step can be seen. The
    ''' dropped card's Position is set to TheDeck first. If WhoDealer is not one of the four seats,
    ''' the up-card is moved on screen but keeps its old Position.
    ''' </summary>
    Private Sub PickUpTrumpAndDrop(ByVal WhoDealer As Players, ByVal WhichCardDrop As Integer)
        DelayMS = My.Settings.Speed + 500
        Cards(WhichCardDrop).Position = CardWhere.TheDeck
        TheCards(WhichCardDrop).Image = My.Resources.CardBack
        TheCards(WhichCardDrop).Location = New Point(300, 300)
        TheCards(WhichCardDrop).Visible = True
        TheCards(WhichCardDrop).BringToFront()
        PauseIt()
        TheCards(WhichCardDrop).Location = New Point(570, 450)
        TheCards(WhichCardDrop).BringToFront()
        PauseIt()
        TheCards(UpCard).Location = New Point(300, 300)
        PauseIt()
        UpdateStatus("The UpCard " & Cards(UpCard).DisplayName & " is being taken.", 1)
        PauseIt()
        Select Case WhoDealer
            Case Players.South
                Cards(UpCard).Position = CardWhere.HandS
                SortHand(Players.South)
            Case Players.West
                Cards(UpCard).Position = CardWhere.HandW
                SortHand(Players.West)
            Case Players.North
                Cards(UpCard).Position = CardWhere.HandN
                SortHand(Players.North)
            Case Players.East
                Cards(UpCard).Position = CardWhere.HandE
                SortHand(Players.East)
        End Select
        ' The pause length is reset to the plain speed setting, so later pauses are not slowed by
        ' the extra 500 ms.
        DelayMS = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Runs the dealer's exchange after InitializeCards. A human dealer (South) picks the discard
    ''' by clicking. Computer dealers pick it with GetLowestToSwap and perform it with
    ''' PickUpTrumpAndDrop.
    ''' </summary>
    Private Sub ActionSwappingCards()
        InitializeCards()
        If Dealer = Players.South Then
            LblPInstruct.Text = My.Settings.PlayersName & " please click card in hand to exchange for Trump card."
            ' These flags put the hand into exchange mode. Nothing in the loop below sets
            ' PlayerHasBid, so the wait ends only when a handler run through Application.DoEvents
            ' sets it to True.
            PlayerToExchange = True
            PlayerHasBid = False
            PlayersTurn = True
            Do
                Application.DoEvents()
            Loop Until PlayerHasBid = True
            ' Both flags are cleared after the click, so that a later click on a card is not taken
            ' as another exchange.
            PlayerHasBid = False
            PlayerToExchange = False
        Else
            ' GetLowestToSwap returns an Integer between 0 and 24, which fits in this Short. If
            ' Dealer matches none of West, North or East, no exchange is made.
            Dim Drop As Short
            If Dealer = Players.West Then
                UpdateStatus(My.Settings.WestName & " as Dealer is picking up and dropping.", 1)
                Drop = GetLowestToSwap(Players.West)
                PickUpTrumpAndDrop(Players.West, Drop)
                PauseIt()
            ElseIf Dealer = Players.North Then
                UpdateStatus(My.Settings.PartnerName & " as Dealer picking up and dropping.", 1)
                Drop = GetLowestToSwap(Players.North)
                PickUpTrumpAndDrop(Players.North, Drop)
                PauseIt()
            ElseIf Dealer = Players.East Then
                UpdateStatus(My.Settings.EastName & " as Dealer picking up and dropping.", 1)
                Drop = GetLowestToSwap(Players.East)
                PickUpTrumpAndDrop(Players.East, Drop)
                PauseIt()
            End If
        End If
    End Sub
End Class
