' Chooses and plays the card for a computer seat that is second, third or fourth in a trick, using
' facts set by earlier plays: StartCard, StartSuit, Trumps and PlayerHighestCardPlayed. Each
' routine tries a fixed ladder of choices and stops at the first one that returns a card index
' above 0. That card goes to PlayTheCard with its trick position (2, 3 or 4), and its index and
' suit are kept in SecondCard/SecondSuit, ThirdCard/ThirdSuit or FourthCard/FourthSuit.
' GetCardBeatPrevious is the shared search for a card that tops a given card. The fourth-card
' routines read ThirdCard, so the third play must be recorded first.
Option Strict On
Option Explicit On
Partial Public Class Table
    Inherits System.Windows.Forms.Form
#Region "Private Methods"
    ''' <summary>
    ''' Plays for whichever seat is second. It follows the led suit if it can, trying to win and
    ''' otherwise playing low. With no card of the led suit it plays the lowest trump, and if that
    ''' fails it tries ever looser lowest-card searches. SecondCard and SecondSuit are set before
    ''' PlayTheCard so later seats can compare against them.
    ''' </summary>
    Private Sub PlaySecondCard(ByVal Who As Players) '  this find second card to play if
        ' called play lowest trump if a trump else play lowest card
        Dim a As Integer
        ' Every routine here calls InitializeCards before reading Cards, so card data is read only
        ' after that call.
        InitializeCards()
        If PlayerHasStartSuit(Who) = True Then
            ' Against a led RightBower, no attempt is made to beat it. The player goes straight to
            ' the lowest card of the led suit and keeps its higher cards.
            If Cards(StartCard).Value = CardValues.RightBower Then
                SecondCard = GetLowestCardHandSuit(Who, StartSuit)
                If SecondCard > 0 Then
                    SecondSuit = Cards(SecondCard).TheSuit
                    PlayTheCard(Who, CType(SecondCard, Short), 2)
                    Exit Sub
                End If
            End If
            ' If the player holds the led suit, it first tries a card that beats the led card.
            ' Only when that returns 0 does it drop to the lowest card of the suit below.
            SecondCard = GetHighestCardBeatPrevious(Who, CType(StartCard, Short), StartSuit)
            If SecondCard > 0 Then
                SecondSuit = Cards(SecondCard).TheSuit
                PlayTheCard(Who, CType(SecondCard, Short), 2)
                Exit Sub
            End If
            SecondCard = GetLowestCardHandSuit(Who, StartSuit)
            If SecondCard > 0 Then
                SecondSuit = Cards(SecondCard).TheSuit
                PlayTheCard(Who, CType(SecondCard, Short), 2)
                Exit Sub
            End If
        End If
        ' Reached when the player holds none of the led suit. A low trump is tried only when
        ' trumps were not led; if trumps were led, this player has already been found to hold none
        ' of them.
        If StartSuit <> Trumps Then
            SecondCard = GetLowestCardHandSuit(Who, Trumps)
            If SecondCard > 0 Then
                SecondSuit = Cards(SecondCard).TheSuit
                PlayTheCard(Who, CType(SecondCard, Short), 2)
                Exit Sub
            End If
        End If
        ' With no trump to play, a non-trump discard is preferred. A plain lowest card is tried
        ' next, and a scan of the whole deck is the last resort.
        SecondCard = GetLowestCardHandNoTrumps(Who)
        If SecondCard > 0 Then
            SecondSuit = Cards(SecondCard).TheSuit
            PlayTheCard(Who, CType(SecondCard, Short), 2)
            Exit Sub
        End If
        SecondCard = GetLowestCardHand(Who)
        If SecondCard > 0 Then
            SecondSuit = Cards(SecondCard).TheSuit
            PlayTheCard(Who, CType(SecondCard, Short), 2)
            Exit Sub
        End If
        ' Last resort: plays the first card, in index order 1 to 24, whose Position equals Who.
        ' Rank and suit are ignored.
        For a = 1 To 24
            If Cards(a).Position = Who Then
                SecondCard = a
                SecondSuit = Cards(a).TheSuit
                PlayTheCard(Who, CType(SecondCard, Short), 2)
                Exit Sub
            End If
        Next
        ' Reached only when every search came back empty. The message box is shown, no card is
        ' played, and SecondCard keeps the last value assigned.
        MsgBox(" if you are here then second player with trumps could not find a card to play")
    End Sub
    ''' <summary>
    ''' Returns the index of a card held by WhichBot, in suit WhichSuit, whose Value is greater than
    ''' that of Cards(WhichCard), or 0 if there is none. Only Value is compared; the suit of
    ''' WhichCard is not checked. Because of this, callers can pass Trumps to look for a trump that
    ''' outranks a card of another suit.
    ''' </summary>
    Private Function GetCardBeatPrevious(ByVal WhichBot As Players, ByVal WhichCard As Short, ByVal WhichSuit As Suits) As Short ' used in play third card
        Dim a As Short
        InitializeCards()
        ' First pass scans from index 24 down to 1 and skips both bowers, so a bower is spent only
        ' when no other card qualifies. Example: if index 20 is the RightBower and index 15 is a
        ' higher plain card, both in the wanted suit, this pass returns 15.
        For a = 24 To 1 Step -1
            If Cards(a).Position = WhichBot _
            AndAlso Cards(a).TheSuit = WhichSuit _
            AndAlso (Cards(a).Value <> CardValues.LeftBower And Cards(a).Value <> CardValues.RightBower) _
            AndAlso Cards(a).Value > Cards(WhichCard).Value Then
                GetCardBeatPrevious = a
                Exit Function
            End If
        Next
        ' Second pass repeats the scan with bowers allowed, so a bower is returned only when no
        ' plain card beats the target. Within each pass the highest qualifying index wins, not the
        ' lowest winning value.
        For a = 24 To 1 Step -1
            If Cards(a).Position = WhichBot _
            AndAlso Cards(a).TheSuit = WhichSuit AndAlso Cards(a).Value > Cards(WhichCard).Value Then
                GetCardBeatPrevious = a
                Exit Function
            End If
        Next
        ' A result of 0 means no card was found; every caller tests for a result above 0 before
        ' playing.
        GetCardBeatPrevious = 0
    End Function
    ''' <summary>
    ''' Plays East's card when East is third. If East holds the led suit, it tries to beat whichever
    ''' of North's or South's cards is winning and otherwise follows low. If East has none of the
    ''' led suit, it throws its lowest card when its partner West is winning. Otherwise it trumps in
    ''' over a winning opponent, then discards its lowest card.
    ''' </summary>
    Private Sub PlayThirdCardEast() ' find third card to play if called
        InitializeCards()
        If PlayerHasStartSuit(Players.East) = True Then
            ' North is winning with the second card, so East must top SecondCard, not StartCard.
            If PlayerHighestCardPlayed = Players.North Then
                ThirdCard = GetCardBeatPrevious(Players.East, CType(SecondCard, Short), StartSuit)
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.East, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ' South is winning, so the card to top is StartCard.
            If PlayerHighestCardPlayed = Players.South Then
                ThirdCard = GetCardBeatPrevious(Players.East, CType(StartCard, Short), StartSuit)
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.East, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ' Reached when East cannot win or does not need to; it plays the lowest card of the
            ' led suit.
            ThirdCard = GetLowestCardHandSuit(Players.East, StartSuit)
            If ThirdCard > 0 Then
                ThirdSuit = Cards(ThirdCard).TheSuit
                PlayTheCard(Players.East, CType(ThirdCard, Short), 3)
                Exit Sub
            End If
        Else
            ' West is East's partner in this branch. When West is already winning, East spends
            ' nothing and throws its lowest card.
            If PlayerHighestCardPlayed = Players.West Then
                ThirdCard = GetLowestCardHand(Players.East)  ' partner had card so play lowest possible
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.East, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ' Void in a non-trump led suit with North winning, East looks for a trump whose Value
            ' is above North's card.
            If PlayerHighestCardPlayed = Players.North And StartSuit <> Trumps Then
                ThirdCard = GetCardBeatPrevious(Players.East, CType(SecondCard, Short), Trumps)
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.East, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            If PlayerHighestCardPlayed = Players.South And StartSuit <> Trumps Then
                ThirdCard = GetCardBeatPrevious(Players.East, CType(StartCard, Short), Trumps)
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.East, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ' No winning trump, or trumps were led, so East discards its lowest card.
            ThirdCard = GetLowestCardHand(Players.East)  ' not with card
            If ThirdCard > 0 Then
                ThirdSuit = Cards(ThirdCard).TheSuit
                PlayTheCard(Players.East, CType(ThirdCard, Short), 3)
                Exit Sub
            End If
            Dim a As Integer
            ' Last resort: plays the first card in index order whose Position is CardWhere.HandE,
            ' whatever its rank.
            For a = 1 To 24
                If Cards(a).Position = CardWhere.HandE Then
                    ThirdCard = a
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.East, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            Next
        End If
        MsgBox(" if you are here then third player west could not find a card to play")
    End Sub
    ''' <summary>
    ''' Plays West's card when West is third, after East led and South played second. It follows the
    ''' same ladder as the other third-seat routines, with East as the partner and South as the only
    ''' opponent whose card it tries to beat.
    ''' </summary>
    Private Sub PlayThirdCardWest() ' find third card to play if called
        InitializeCards()
        If PlayerHasStartSuit(Players.West) = True Then
            ' South is the only opponent card West may need to beat in suit. If East, who led, is
            ' winning, West falls through and follows low.
            If PlayerHighestCardPlayed = Players.South Then
                ThirdCard = GetCardBeatPrevious(Players.West, CType(SecondCard, Short), StartSuit)
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.West, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ' Following suit without a card that needs to be beaten, or without one that can beat
            ' it, West plays its lowest card of the led suit.
            ThirdCard = GetLowestCardHandSuit(Players.West, StartSuit)
            If ThirdCard > 0 Then
                ThirdSuit = Cards(ThirdCard).TheSuit
                PlayTheCard(Players.West, CType(ThirdCard, Short), 3)
                Exit Sub
            End If
        Else
            If PlayerHighestCardPlayed = Players.East Then
                ThirdCard = GetLowestCardHand(Players.West)  ' partner had card so play lowest possible
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.West, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ' Only South is checked. If East is winning, West already threw its lowest card above.
            If PlayerHighestCardPlayed = Players.South And StartSuit <> Trumps Then
                ThirdCard = GetCardBeatPrevious(Players.West, CType(SecondCard, Short), Trumps)
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.West, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ' No trump could beat South, or trumps were led, so West discards its lowest card.
            ThirdCard = GetLowestCardHand(Players.West)  ' not with card
            If ThirdCard > 0 Then
                ThirdSuit = Cards(ThirdCard).TheSuit
                PlayTheCard(Players.West, CType(ThirdCard, Short), 3)
                Exit Sub
            End If
            Dim a As Integer
            ' Last resort: plays the first card in index order whose Position is CardWhere.HandW.
            For a = 1 To 24
                If Cards(a).Position = CardWhere.HandW Then
                    ThirdCard = a
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.West, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            Next
        End If
        MsgBox(" if you are here then third player west could not find a card to play")
    End Sub
    ''' <summary>
    ''' Plays North's card when North is third, after South led and West played second. South is the
    ''' partner: West's winning card is attacked, and a winning South is left alone.
    ''' </summary>
    Private Sub PlayThirdCardNorth() ' find Third card to play if called
        InitializeCards()
        If PlayerHasStartSuit(Players.North) = True Then
            ' West's card is SecondCard; North tries to beat it in the led suit before falling
            ' back to a low card of that suit.
            If PlayerHighestCardPlayed = Players.West Then
                ThirdCard = GetCardBeatPrevious(Players.North, CType(SecondCard, Short), StartSuit)
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.North, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ThirdCard = GetLowestCardHandSuit(Players.North, StartSuit)
            If ThirdCard > 0 Then
                ThirdSuit = Cards(ThirdCard).TheSuit
                PlayTheCard(Players.North, CType(ThirdCard, Short), 3)
                Exit Sub
            End If
        Else
            ' Void in the led suit while partner South is winning, North throws its lowest card.
            If PlayerHighestCardPlayed = Players.South Then
                ThirdCard = GetLowestCardHand(Players.North)  ' partner had card so play lowest possible
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.North, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ' Void in a non-trump led suit with West winning, North looks for a trump whose Value
            ' is above SecondCard.
            If PlayerHighestCardPlayed = Players.West And StartSuit <> Trumps Then
                ThirdCard = GetCardBeatPrevious(Players.North, CType(SecondCard, Short), Trumps)
                If ThirdCard > 0 Then
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.North, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            End If
            ThirdCard = GetLowestCardHand(Players.North)  ' not with card
            If ThirdCard > 0 Then
                ThirdSuit = Cards(ThirdCard).TheSuit
                PlayTheCard(Players.North, CType(ThirdCard, Short), 3)
                Exit Sub
            End If
            Dim a As Integer
            ' Last resort: plays the first card in index order whose Position is CardWhere.HandN.
            For a = 1 To 24
                If Cards(a).Position = CardWhere.HandN Then
                    ThirdCard = a
                    ThirdSuit = Cards(ThirdCard).TheSuit
                    PlayTheCard(Players.North, CType(ThirdCard, Short), 3)
                    Exit Sub
                End If
            Next
        End If
        MsgBox(" if you are here then third player north could not find a card to play")
    End Sub
    ''' <summary>
    ''' Plays North's card when North is last. As the final seat, North can play the cheapest card
    ''' that wins or, when it cannot win, the lowest card. Partner South winning means North plays
    ''' low. A winning East or West card is attacked, in suit if North holds the led suit and with a
    ''' trump if it does not.
    ''' </summary>
    Private Sub PlayFourthCardNorth() 'north is last can use lowest card to win
        InitializeCards()
        If PlayerHasStartSuit(Players.North) = True Then
            ' South is North's partner; when South is already winning, North plays its lowest card
            ' of the led suit.
            If PlayerHighestCardPlayed = Players.South Then ' lowest card self suit
                FourthCard = GetLowestCardHandSuit(Players.North, StartSuit)
                If FourthCard > 0 Then
                    FourthSuit = Cards(FourthCard).TheSuit
                    PlayTheCard(Players.North, CType(FourthCard, Short), 4)
                    Exit Sub
                End If
            End If
            ' West played third, so its card is at ThirdCard. East led, so the East check below
            ' targets StartCard.
            If PlayerHighestCardPlayed = Players.West Then  ' looking to beat third card
                FourthCard = GetCardBeatPrevious(Players.North, CType(ThirdCard, Short), StartSuit)
                If FourthCard > 0 Then
                    FourthSuit = Cards(FourthCard).TheSuit
                    PlayTheCard(Players.North, CType(FourthCard, Short), 4)
                    Exit Sub
                End If
            End If
            If PlayerHighestCardPlayed = Players.East Then ' looking to beat start card
                FourthCard = GetCardBeatPrevious(Players.North, CType(StartCard, Short), StartSuit)
                If FourthCard > 0 Then
                    FourthSuit = Cards(FourthCard).TheSuit
                    PlayTheCard(Players.North, CType(FourthCard, Short), 4)
                    Exit Sub
                End If
            End If
            ' Reached when no card of the led suit wins; North follows with its lowest one.
            FourthCard = GetLowestCardHandSuit(Players.North, StartSuit)
            If FourthCard > 0 Then
                FourthSuit = Cards(FourthCard).TheSuit
                PlayTheCard(Players.North, CType(FourthCard, Short), 4)
                Exit Sub
            End If
        Else
            ' Trumping in is tried only when the led suit is not trumps. If trumps were led, a
            ' player without the led suit has no trump to use.
            If StartSuit <> Trumps Then
                If PlayerHighestCardPlayed = Players.East Then ' don't have suit so look for trump card beat  
                    FourthCard = GetCardBeatPrevious(Players.North, CType(StartCard, Short), Trumps)
                    If FourthCard > 0 Then
                        FourthSuit = Cards(FourthCard).TheSuit
                        PlayTheCard(Players.North, CType(FourthCard, Short), 4)
                        Exit Sub
                    End If
                End If
                If PlayerHighestCardPlayed = Players.West Then ' looking to beat third card
                    FourthCard = GetCardBeatPrevious(Players.North, CType(ThirdCard, Short), Trumps)
                    If FourthCard > 0 Then
                        FourthSuit = Cards(FourthCard).TheSuit
                        PlayTheCard(Players.North, CType(FourthCard, Short), 4)
                        Exit Sub
                    End If
                End If
            End If
            ' No way to win, so North gives up its lowest card. Unlike the third-seat routines,
            ' there is no final scan of Cards after this step.
            FourthCard = GetLowestCardHand(Players.North)  ' short suit no trump lowest card
            If FourthCard > 0 Then
                FourthSuit = Cards(FourthCard).TheSuit
                PlayTheCard(Players.North, CType(FourthCard, Short), 4)
                Exit Sub
            End If
        End If
        MsgBox(" if you are here then fourth player north could not find a card to play")
    End Sub
    ''' <summary>
    ''' Plays East's card when East is last, after South led, West played second and North played
    ''' third. Partner West winning means a low card. A winning South or North card is attacked, by
    ''' following suit or by trumping.
    ''' </summary>
    Private Sub PlayFourthCardEast() 'east is last can use lowest card to win
        InitializeCards()
        If PlayerHasStartSuit(Players.East) = True Then
            If PlayerHighestCardPlayed = Players.West Then
                ' West is East's partner; when West is already winning, East keeps its higher
                ' cards and plays its lowest card of the led suit.
                FourthCard = GetLowestCardHandSuit(Players.East, StartSuit)
                If FourthCard > 0 Then
                    FourthSuit = Cards(FourthCard).TheSuit
                    PlayTheCard(Players.East, CType(FourthCard, Short), 4)
                    Exit Sub
                End If
            End If
            ' South led, so its card is at StartCard. North played third, so the North check
            ' below targets ThirdCard.
            If PlayerHighestCardPlayed = Players.South Then ' looking to beat start card
                FourthCard = GetCardBeatPrevious(Players.East, CType(StartCard, Short), StartSuit)
                If FourthCard > 0 Then
                    FourthSuit = Cards(FourthCard).TheSuit
                    PlayTheCard(Players.East, CType(FourthCard, Short), 4)
                    Exit Sub
                End If
            End If
            If PlayerHighestCardPlayed = Players.North Then ' looking to beat third card
                FourthCard = GetCardBeatPrevious(Players.East, CType(ThirdCard, Short), StartSuit)
                If FourthCard > 0 Then
                    FourthSuit = Cards(FourthCard).TheSuit
                    PlayTheCard(Players.East, CType(FourthCard, Short), 4)
                    Exit Sub
                End If
            End If
            ' No card of the led suit beats the winner, so East plays its lowest card of that
            ' suit.
            FourthCard = GetLowestCardHandSuit(Players.East, StartSuit)
            If FourthCard > 0 Then
                FourthSuit = Cards(FourthCard).TheSuit
                PlayTheCard(Players.East, CType(FourthCard, Short), 4)
                Exit Sub
            End If
        Else
            ' East is void in the led suit. It tries a trump only when a plain suit was led,
            ' aiming at StartCard if South is winning or at ThirdCard if North is winning.
            If StartSuit <> Trumps Then
                If PlayerHighestCardPlayed = Players.South Then ' don't have suit so look for trump card beat  
                    FourthCard = GetCardBeatPrevious(Players.East, CType(StartCard, Short), Trumps)
                    If FourthCard > 0 Then
                        FourthSuit = Cards(FourthCard).TheSuit
                        PlayTheCard(Players.East, CType(FourthCard, Short), 4)
                        Exit Sub
                    End If
                End If
                If PlayerHighestCardPlayed = Players.North Then ' looking to beat third card
                    FourthCard = GetCardBeatPrevious(Players.East, CType(ThirdCard, Short), Trumps)
                    If FourthCard > 0 Then
                        FourthSuit = Cards(FourthCard).TheSuit
                        PlayTheCard(Players.East, CType(FourthCard, Short), 4)
                        Exit Sub
                    End If
                End If
            End If
            ' No trump wins here, so East discards its lowest card.
            FourthCard = GetLowestCardHand(Players.East)  ' short suit no trump lowest card
            If FourthCard > 0 Then
                FourthSuit = Cards(FourthCard).TheSuit
                PlayTheCard(Players.East, CType(FourthCard, Short), 4)
                Exit Sub
            End If
        End If
        MsgBox(" if you are here then fourth player east could not find a card to play")
    End Sub
    ''' <summary>
    ''' Plays West's card when West is last, after North led, East played second and South played
    ''' third. Partner East winning means a low card. A winning South or North card is attacked, in
    ''' suit or with a trump.
    ''' </summary>
    Private Sub PlayFourthCardWest() 'west plays last can use lowest cards to win
        InitializeCards()
        If PlayerHasStartSuit(Players.West) = True Then
            ' East is West's partner; when East is winning, West plays its lowest card of the led
            ' suit.
            If PlayerHighestCardPlayed = Players.East Then
                FourthCard = GetLowestCardHandSuit(Players.West, StartSuit)
                If FourthCard > 0 Then
                    FourthSuit = Cards(FourthCard).TheSuit
                    PlayTheCard(Players.West, CType(FourthCard, Short), 4)
                    Exit Sub
                End If
            End If
            ' South played third, so its card is at ThirdCard. North led, so the North check below
            ' targets StartCard.
            If PlayerHighestCardPlayed = Players.South Then ' looking to beat third card
                FourthCard = GetCardBeatPrevious(Players.West, CType(ThirdCard, Short), StartSuit)
                If FourthCard > 0 Then
                    FourthSuit = Cards(FourthCard).TheSuit
                    PlayTheCard(Players.West, CType(FourthCard, Short), 4)
                    Exit Sub
                End If
            End If
            If PlayerHighestCardPlayed = Players.North Then ' looking to beat start card
                FourthCard = GetCardBeatPrevious(Players.West, CType(StartCard, Short), StartSuit)
                If FourthCard > 0 Then
                    FourthSuit = Cards(FourthCard).TheSuit
                    PlayTheCard(Players.West, CType(FourthCard, Short), 4)
                    Exit Sub
                End If
            End If
            ' Following suit without a winning card, West plays its lowest card of the led suit.
            FourthCard = GetLowestCardHandSuit(Players.West, StartSuit)
            If FourthCard > 0 Then
                FourthSuit = Cards(FourthCard).TheSuit
                PlayTheCard(Players.West, CType(FourthCard, Short), 4)
                Exit Sub
            End If
        Else
            ' West is void in the led suit. A trump is sought only when a plain suit was led,
            ' aimed at ThirdCard for South or at StartCard for North.
            If StartSuit <> Trumps Then
                If PlayerHighestCardPlayed = Players.South Then ' don't have suit so look for trump card beat  
                    FourthCard = GetCardBeatPrevious(Players.West, CType(ThirdCard, Short), Trumps)
                    If FourthCard > 0 Then
                        FourthSuit = Cards(FourthCard).TheSuit
                        PlayTheCard(Players.West, CType(FourthCard, Short), 4)
                        Exit Sub
                    End If
                End If
                If PlayerHighestCardPlayed = Players.North Then ' looking to beat start card
                    FourthCard = GetCardBeatPrevious(Players.West, CType(StartCard, Short), Trumps)
                    If FourthCard > 0 Then
                        FourthSuit = Cards(FourthCard).TheSuit
                        PlayTheCard(Players.West, CType(FourthCard, Short), 4)
                        Exit Sub
                    End If
                End If
            End If
            ' No winning trump, or trumps were led, so West discards its lowest card. If this also
            ' returns 0, the message below is shown and no card is played.
            FourthCard = GetLowestCardHand(Players.West)  ' short suit no trump lowest card
            If FourthCard > 0 Then
                FourthSuit = Cards(FourthCard).TheSuit
                PlayTheCard(Players.West, CType(FourthCard, Short), 4)
                Exit Sub
            End If
        End If
        MsgBox(" if you are here then fourth player West could not find a card to play")
    End Sub

#End Region

End Class
