' Chooses the card a computer player leads to open a trick. It works over the shared 24-entry
' Cards array, whose entries carry a suit, rank, value, holder (Position) and played flag,
' together with the shared Trumps suit. PlayFirstCard drives the choice: it walks a fixed priority
' list and calls the scanners in turn. Each shown scanner returns a 1-based index into Cards or 0
' for no match, and the first nonzero index goes into StartCard, its suit into StartSuit, and the
' card is passed to PlayTheCard. The Gone helpers report whether a rank of a suit has already been
' played, and the Play and CanPlay helpers use them to release a card only once higher cards of
' its suit are out. GetLowestCardHandSuit and GetHighestCardBeatPrevious answer questions about
' one given suit instead of choosing a lead.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True as soon as any card of WhichSuit with rank Ace is marked played, and False once
    ''' all 24 entries are scanned without one.
    ''' </summary>
    Private Function CheckAcesGone(ByVal WhichSuit As Suits) As Boolean

        For X = 1 To 24
            If Cards(X).TheSuit = WhichSuit Then
                If Cards(X).CardPlayed = True Then
                    If Cards(X).Rank = Ranks.Ace Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Returns the index of the king of WhichSuit that WhichBot holds, but only when WhichSuit is
    ''' the trump suit, both bower checks report played and an ace of the suit has been played;
    ''' otherwise it returns 0. For example, with clubs as trumps, both bowers and the ace of clubs
    ''' out, and WhichBot holding the king of clubs, the king's index is returned.
    ''' </summary>
    Private Function CheckPlayKingTrumps(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Int16

        For X As Int16 = 1 To 24
            ' The outer scan only establishes that WhichBot holds at least one card of WhichSuit.
            ' The conditions below do not depend on X, so if they fail for one such card they fail
            ' for every later one too.
            If Cards(X).Position = WhichBot And Cards(X).TheSuit = WhichSuit Then
                If WhichSuit = Trumps AndAlso (CheckLeftBowerPlayed(WhichSuit) And CheckRightBowerPlayed(WhichSuit)) Then
                    If CheckAcesGone(WhichSuit) Then
                        ' A second full scan finds the king itself, which may sit before or after
                        ' entry X.
                        For Y = 1 To 24
                            If Cards(Y).Position = WhichBot And Cards(Y).TheSuit = WhichSuit Then
                                If Cards(Y).Rank = Ranks.King Then
                                    Return Y
                                End If
                            End If
                        Next Y
                    End If
                End If
            End If
        Next X
        Return 0

    End Function

    ''' <summary>
    ''' Same test as CheckAcesGone, for kings: True once any king of WhichSuit is played.
    ''' </summary>
    Private Function CheckKingsGone(ByVal WhichSuit As Suits) As Boolean

        For X = 1 To 24
            If Cards(X).TheSuit = WhichSuit Then
                If Cards(X).Rank = Ranks.King Then
                    If Cards(X).CardPlayed Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Works like CheckPlayKingTrumps one rank lower: the trump queen is returned only after both
    ''' bowers, an ace and a king of that suit have been played.
    ''' </summary>
    Private Function CheckPlayQueenTrumps(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Int16

        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot And Cards(X).TheSuit = WhichSuit Then
                If WhichSuit = Trumps AndAlso (CheckLeftBowerPlayed(WhichSuit) And CheckRightBowerPlayed(WhichSuit)) Then
                    ' Both checks are always evaluated because And does not short-circuit. The
                    ' result matches AndAlso, since the checks only read Cards.
                    If CheckAcesGone(WhichSuit) And CheckKingsGone(WhichSuit) Then
                        For Y = 1 To 24
                            If Cards(Y).Position = WhichBot And Cards(Y).TheSuit = WhichSuit Then
                                If Cards(Y).Rank = Ranks.Queen Then
                                    Return Y
                                End If
                            End If
                        Next Y
                    End If
                End If
            End If
        Next X
        Return 0

    End Function

    ''' <summary>
    ''' Same test again, for queens: True once any queen of WhichSuit is played.
    ''' </summary>
    Private Function CheckQueensGone(ByVal WhichSuit As Suits) As Boolean

        For X = 1 To 24
            If Cards(X).TheSuit = WhichSuit Then
                If Cards(X).CardPlayed = True Then
                    If Cards(X).Rank = Ranks.Queen Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Returns the trump ten only after both bowers and an ace, a king and a queen of the trump
    ''' suit are all out; otherwise it returns 0.
    ''' </summary>
    Private Function CheckPlayTenTrumps(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Int16

        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot And Cards(X).TheSuit = WhichSuit Then
                If WhichSuit = Trumps AndAlso (CheckLeftBowerPlayed(WhichSuit) And CheckRightBowerPlayed(WhichSuit)) Then
                    If CheckAcesGone(WhichSuit) And CheckKingsGone(WhichSuit) And CheckQueensGone(WhichSuit) Then
                        For Y = 1 To 24
                            If Cards(Y).Position = WhichBot And Cards(Y).TheSuit = WhichSuit Then
                                If Cards(Y).Rank = Ranks.Ten Then
                                    Return Y
                                End If
                            End If
                        Next Y
                    End If
                End If
            End If
        Next X
        Return 0

    End Function

    ''' <summary>
    ''' Off-suit king lead: returns the index of the first king of WhichSuit held by Who once an ace
    ''' of that suit has been played, else 0. It does not consult Trumps; PlayFirstCard calls it
    ''' only for non-trump suits.
    ''' </summary>
    Private Function CanPlayKingNT(ByVal Who As Players, ByVal WhichSuit As Suits) As Int16

        InitializeCards()

        For X = 1 To 24
            If Cards(X).Position = Who Then
                If Cards(X).TheSuit = WhichSuit Then
                    If CheckAcesGone(WhichSuit) Then
                        If Cards(X).Rank = Ranks.King Then
                            Return X
                        End If
                    End If
                End If
            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' Returns the index of the ace of WhichSuit that Who holds, with no condition on what has been
    ''' played, or 0 if Who has none.
    ''' </summary>
    Private Function CanPlayAcesNT(ByVal Who As Players, ByVal WhichSuit As Suits) As Int16

        InitializeCards()

        For X = 1 To 24
            If Cards(X).Position = Who Then
                If Cards(X).TheSuit = WhichSuit Then
                    If Cards(X).Rank = Ranks.Ace Then
                        Return X
                    End If
                End If
            End If
        Next
        Return 0

    End Function

    ''' <summary>
    ''' Returns the queen of WhichSuit held by Who once an ace and a king of that suit are both out.
    ''' For example, with the ace of spades played but the king still unplayed, a held queen of
    ''' spades gives 0.
    ''' </summary>
    Private Function CanPlayQueenNT(ByVal Who As Players, ByVal WhichSuit As Suits) As Int16

        InitializeCards()

        For X = 1 To 24
            If Cards(X).Position = Who Then
                If Cards(X).TheSuit = WhichSuit Then
                    If CheckAcesGone(WhichSuit) And CheckKingsGone(WhichSuit) Then
                        If Cards(X).Rank = Ranks.Queen Then
                            Return X
                        End If
                    End If
                End If
            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' Returns the jack of WhichSuit held by Who once an ace, a king and a queen of that suit have
    ''' all been played, and 0 otherwise.
    ''' </summary>
    Private Function CanPlayJackNT(ByVal Who As Players, ByVal WhichSuit As Suits) As Int16

        InitializeCards()

        For X = 1 To 24
            If Cards(X).Position = Who Then
                If Cards(X).TheSuit = WhichSuit Then
                    If CheckAcesGone(WhichSuit) And CheckKingsGone(WhichSuit) And CheckQueensGone(WhichSuit) Then
                        If Cards(X).Rank = Ranks.Jack Then
                            Return X
                        End If
                    End If
                End If
            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' Index of the left bower Who holds, only when the right bower has already been played and
    ''' the left bower is then the highest trump left; 0 otherwise.
    ''' </summary>
    Private Function CheckCanPlayLeftBower(ByVal Who As Players) As Short

        InitializeCards()

        Dim RightBowerPlayed As Boolean

        ' The first pass only records whether the card valued RightBower has been played; who held
        ' it does not matter.
        For X = 1 To 24
            If Cards(X).Value = CardValues.RightBower Then
                If Cards(X).CardPlayed Then
                    RightBowerPlayed = True
                End If
            End If
        Next
        ' While the right bower is unplayed this returns 0, even when Who holds the left bower.
        If RightBowerPlayed Then
            For X As Int16 = 1 To 24
                If Cards(X).Position = Who Then
                    If Cards(X).Value = CardValues.LeftBower Then
                        Return X
                    End If
                End If
            Next
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Lowest off-trump card: passes run rank by rank from nine up through ten, jack, queen and
    ''' king to ace, skipping any card whose TheSuit equals Trumps, and within a pass the lowest
    ''' index wins. For example, with hearts as trumps and a hand of nine of hearts, ten of spades
    ''' and ace of clubs, the nine is skipped and the ten of spades is returned.
    ''' </summary>
    Private Function GetLowestCardHandNoTrumps(ByVal WhichBot As Players) As Int16

        InitializeCards()

        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Nine Then
                    If Cards(X).TheSuit <> Trumps Then
                        Return X
                    End If
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Ten Then
                    If Cards(X).TheSuit <> Trumps Then
                        Return X
                    End If
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Jack Then
                    If Cards(X).TheSuit <> Trumps Then
                        Return X
                    End If
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Queen Then
                    If Cards(X).TheSuit <> Trumps Then
                        Return X
                    End If
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.King Then
                    If Cards(X).TheSuit <> Trumps Then
                        Return X
                    End If
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Ace Then
                    If Cards(X).TheSuit <> Trumps Then
                        Return X
                    End If
                End If
            End If
        Next

        ' Reached when every card Who holds is in the trump suit.
        Return 0

    End Function

    ''' <summary>
    ''' Lowest card regardless of suit. The order is nine, ten, non-trump jack, queen, king, ace,
    ''' then any jack, so trump-suit jacks come last of all.
    ''' </summary>
    Private Function GetLowestCardHand(ByVal WhichBot As Players) As Int16

        InitializeCards()

        ' Nines are scanned from the highest index down while every other pass scans upward. So
        ' when Who holds two nines, the one at the higher index is chosen.
        For X As Int16 = 24 To 1 Step -1
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Nine Then
                    Return X
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Ten Then
                    Return X
                End If
            End If
        Next
        ' Jacks of the trump suit are skipped here and left to the last pass.
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Jack Then
                    If Not Cards(X).TheSuit = Trumps Then
                        Return X
                    End If
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Queen Then
                    Return X
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.King Then
                    Return X
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Ace Then
                    Return X
                End If
            End If
        Next
        ' This last pass picks up the trump-suit jacks excluded by the jack pass above.
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Jack Then
                    Return X
                End If
            End If
        Next
        Return 0

    End Function

    ''' <summary>
    ''' Chooses and plays the lead card for Who, in this order: right bower; off-trump aces; the
    ''' trump checks for ace, king, queen and ten; off-trump aces again; off-trump kings and queens
    ''' once higher cards are out; left bower; lowest off-trump card; lowest card; first card held.
    ''' Each step that yields an index sets StartCard and StartSuit, calls PlayTheCard and exits, so
    ''' at most one card is played per call.
    ''' </summary>
    Private Sub PlayFirstCard(ByVal Who As Players)

        InitializeCards()

        ' Only West, North and East get the LEADING label. For South no case matches, and the
        ' labels keep their previous state.
        Select Case Who
            Case Players.West
                LblLeadDealW.Text = "LEADING"
                LblLeadDealS.Visible = False
                LblLeadDealN.Visible = False
                LblLeadDealW.Visible = True
                LblLeadDealE.Visible = False
            Case Players.North
                LblLeadDealN.Text = "LEADING"
                LblLeadDealS.Visible = False
                LblLeadDealN.Visible = True
                LblLeadDealW.Visible = False
                LblLeadDealE.Visible = False
            Case Players.East
                LblLeadDealE.Text = "LEADING"
                LblLeadDealS.Visible = False
                LblLeadDealN.Visible = False
                LblLeadDealW.Visible = False
                LblLeadDealE.Visible = True
        End Select

        StartCard = CheckForRightBower(Who)  'check for right bower

        If StartCard > 0 Then
            StartSuit = Cards(StartCard).TheSuit
            PlayTheCard(Who, StartCard, 1)
            Exit Sub
        End If

        ' When Trumps is one of the four suits, exactly one of these blocks runs and tries the
        ' other three suits' aces in a fixed order; with diamonds as trumps, for example, the
        ' order is clubs, spades, hearts. If Trumps is none of them, all four blocks are skipped
        ' and off-trump aces are left to the enum-order loop further down.
        If Trumps = Suits.Diamonds Then
            StartCard = CanPlayAcesNT(Who, Suits.Clubs)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
            StartCard = CanPlayAcesNT(Who, Suits.Spades)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
            StartCard = CanPlayAcesNT(Who, Suits.Hearts)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        End If
        If Trumps = Suits.Clubs Then

            StartCard = CanPlayAcesNT(Who, Suits.Diamonds)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
            StartCard = CanPlayAcesNT(Who, Suits.Spades)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
            StartCard = CanPlayAcesNT(Who, Suits.Hearts)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        End If

        If Trumps = Suits.Hearts Then


            StartCard = CanPlayAcesNT(Who, Suits.Diamonds)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If

            StartCard = CanPlayAcesNT(Who, Suits.Spades)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If

            StartCard = CanPlayAcesNT(Who, Suits.Clubs)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        End If
        If Trumps = Suits.Spades Then

            StartCard = CanPlayAcesNT(Who, Suits.Diamonds)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
            StartCard = CanPlayAcesNT(Who, Suits.Hearts)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
            StartCard = CanPlayAcesNT(Who, Suits.Clubs)
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        End If
        ' StartCard is assigned only on the trump iteration; on the others it keeps the 0 left by
        ' the last failed step, so the test can succeed only after the trump suit's check. Any
        ' step added before these loops must leave StartCard at 0 when it fails, or a stale index
        ' would be played.
        For S As Suits = Suits.Diamonds To Suits.Spades
            If S = Trumps Then
                StartCard = CheckPlayAceTrumps(Who, S)
            End If
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        Next

        ' Same pattern for the trump king, then the queen and the ten below; each needs more of
        ' the higher trumps already played.
        For S As Suits = Suits.Diamonds To Suits.Spades
            If S = Trumps Then
                StartCard = CheckPlayKingTrumps(Who, S)
            End If
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        Next

        For S As Suits = Suits.Diamonds To Suits.Spades
            If S = Trumps Then
                StartCard = CheckPlayQueenTrumps(Who, S)
            End If
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        Next

        For S As Suits = Suits.Diamonds To Suits.Spades
            If S = Trumps Then
                StartCard = CheckPlayTenTrumps(Who, S)
            End If
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        Next


        ' Off-trump aces again, this time in enum order with the same carry-over of StartCard;
        ' when Trumps is none of the four suits, this is where aces are tried.
        For S As Suits = Suits.Diamonds To Suits.Spades
            If Not S = Trumps Then
                StartCard = CanPlayAcesNT(Who, S)
            End If
            If StartCard > 0 Then
                StartSuit = Cards(StartCard).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        Next

        ' Here the StartCard test sits inside the non-trump branch, so no carry-over applies. A
        ' king is led only once that suit's ace is out.
        For S As Suits = Suits.Diamonds To Suits.Spades
            If Not S = Trumps Then
                StartCard = CanPlayKingNT(Who, S)
                If StartCard > 0 Then
                    StartSuit = Cards(StartCard).TheSuit
                    PlayTheCard(Who, StartCard, 1)
                    Exit Sub
                End If
            End If
        Next

        For S As Suits = Suits.Diamonds To Suits.Spades
            If Not S = Trumps Then
                StartCard = CanPlayQueenNT(Who, S)
                If StartCard > 0 Then
                    StartSuit = Cards(StartCard).TheSuit
                    PlayTheCard(Who, StartCard, 1)
                    Exit Sub
                End If
            End If
        Next

        'try to play a left bower
        StartCard = CheckCanPlayLeftBower(Who)
        If StartCard > 0 Then
            StartSuit = Cards(StartCard).TheSuit
            PlayTheCard(Who, StartCard, 1)
            Exit Sub
        End If

        'else play low card such as 9 or ten
        StartCard = GetLowestCardHandNoTrumps(Who)
        If StartCard > 0 Then
            StartSuit = Cards(StartCard).TheSuit
            PlayTheCard(Who, StartCard, 1)
            Exit Sub
        End If

        ' Reached when no off-trump card matched a rank pass, as when Who holds only trump-suit
        ' cards.
        StartCard = GetLowestCardHand(Who)
        If StartCard > 0 Then
            StartSuit = Cards(StartCard).TheSuit
            PlayTheCard(Who, StartCard, 1)
            Exit Sub
        End If

        'else play first card in hand
        For X As Int16 = 1 To 24
            If Cards(X).Position = Who Then
                StartCard = X
                StartSuit = Cards(X).TheSuit
                PlayTheCard(Who, StartCard, 1)
                Exit Sub
            End If
        Next

        ' Reached only if no entry of Cards has Position equal to Who.
        MsgBox(" if you are here then first player with trumps could not find a card to play")

    End Sub

    ''' <summary>
    ''' Returns the lowest card of WhichSuit that WhichBot holds, or 0 if it holds none of that
    ''' suit; unlike the hand-wide helpers, it does not call InitializeCards. For example, with
    ''' hearts as trumps and a hand holding the jack and queen of hearts, a request for hearts skips
    ''' the jack pass and returns the queen.
    ''' </summary>
    Private Function GetLowestCardHandSuit(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Int16

        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Nine Then
                    If Cards(X).TheSuit = WhichSuit Then
                        Return X
                    End If
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Ten Then
                    If Cards(X).TheSuit = WhichSuit Then
                        Return X
                    End If
                End If
            End If
        Next
        ' Outside the trump suit, jacks rank between ten and queen. The jacks of the trump suit
        ' (the bowers) are kept until after the ace (the pass at the end).
        If Trumps = Suits.NoSuit Or Not WhichSuit = Trumps Then
            For X As Int16 = 1 To 24
                If Cards(X).Position = WhichBot Then
                    If Cards(X).Rank = Ranks.Jack Then
                        If Not WhichSuit = Trumps Then
                            If Cards(X).TheSuit = WhichSuit Then
                                Return X
                            End If
                        End If
                    End If
                End If
            Next
        End If
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Queen Then
                    If Cards(X).TheSuit = WhichSuit Then
                        Return X
                    End If
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.King Then
                    If Cards(X).TheSuit = WhichSuit Then
                        Return X
                    End If
                End If
            End If
        Next
        For X As Int16 = 1 To 24
            If Cards(X).Position = WhichBot Then
                If Cards(X).Rank = Ranks.Ace Then
                    If Cards(X).TheSuit = WhichSuit Then
                        Return X
                    End If
                End If
            End If
        Next
        ' With no trump suit every jack was already handled above, so this pass runs only when a
        ' trump suit exists. For a non-trump WhichSuit it finds nothing new, because the earlier
        ' jack pass would already have returned.
        If Not Trumps = Suits.NoSuit Then
            For X As Int16 = 1 To 24
                If Cards(X).Position = WhichBot Then
                    If Cards(X).Rank = Ranks.Jack Then
                        If Cards(X).TheSuit = WhichSuit Then
                            Return X
                        End If
                    End If
                End If
            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns the first card, in index order, that Who holds in WhichSuit with a Value above that
    ''' of Cards(WhichCard), and not necessarily the one with the highest Value; it returns 0 if no
    ''' card beats it. WhichCard must be a valid index into Cards. For example, against a card of
    ''' Value 5, holding Values 7 and then 9 at rising indices returns the index of the 7.
    ''' </summary>
    Private Function GetHighestCardBeatPrevious(ByVal Who As Players, ByVal WhichCard As Int16, ByVal WhichSuit As Suits) As Int16

        For X As Int16 = 1 To 24
            If Cards(X).Position = Who Then
                If Cards(X).TheSuit = WhichSuit Then
                    ' The comparison is strict, so a card of equal Value does not count as
                    ' beating.
                    If Cards(X).Value > Cards(WhichCard).Value Then
                        Return X
                    End If
                End If
            End If
        Next

        Return 0

    End Function

End Class
