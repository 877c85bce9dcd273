Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region " Variables "
    ' The 24 cards are indexed 1 to 24: Cards holds their facts, TheCards their picture boxes.
    Private Cards(24) As PlayingCard
    Private TheCards(24) As PictureBox
    Private Card As PictureBox
    ' Indices of the cards in the current trick; 0 means no card.
    Private StartCard, SecondCard, ThirdCard, FourthCard, HighestCardPlayedSoFar, UpCard As Integer
    Private StartSuit, SecondSuit, ThirdSuit, FourthSuit, Trumps, ProposedTrump As Suits
    Private Dealer, PlayerLeading, PlayingSecond, PlayingThird, PlayingFourth, PlayerHighestCardPlayed As Players
    ' Maker and GameScores: 1 is South and North, 2 is West and East. PlayerPickUp(1) is South.
    Private Maker(2), PlayerPickUp(4) As Boolean
    Private GameScores(2), Tricks(4), TeamTricks(2), HandNumber, DelayMS As Integer
    Private ActionCompleted, PlayerHasPlayed, PlayerHasBid, PlayersTurn, GameStarted, GettingDealer, PlayerToExchange As Boolean


#End Region

#Region "Subs"

    ''' <summary>
    ''' Sets the fixed facts of the 24 cards: 1 to 6 Diamonds, 7 to 12 Clubs, 13 to 18 Hearts, 19 to 24
    ''' Spades, each nine to ace. With a trump suit the jack of trumps is the right bower and the
    ''' other jack of its colour the left bower, which counts as a trump. Position and CardPlayed
    ''' are left as they are.
    ''' </summary>
    Private Sub InitializeCards()
        Dim SuitNames() As String = {"", "Diamonds", "Clubs", "Hearts", "Spades"}
        Dim RankNames() As String = {"Nine", "Ten", "Jack", "Queen", "King", "Ace"}
        Dim RankLetters() As String = {"9", "10", "J", "Q", "K", "A"}
        For i As Integer = 1 To 24
            Dim S As Suits = CType((i - 1) \ 6 + 1, Suits)
            Dim R As Ranks = CType((i - 1) Mod 6, Ranks)
            Cards(i).TheSuit = S
            Cards(i).Rank = R
            Cards(i).Value = CType(R, CardValues)
            Cards(i).DisplayName = RankNames(R) & " of " & SuitNames(S)
            If Cards(i).CardImage Is Nothing Then
                Cards(i).CardImage = CType(My.Resources.ResourceManager.GetObject(SuitNames(S).Substring(0, 1) & RankLetters(R)), Image)
            End If
            If Trumps <> Suits.NoSuit And R = Ranks.Jack Then
                If S = Trumps Then
                    Cards(i).Value = CardValues.RightBower
                ElseIf S = CType(((Trumps + 1) Mod 4) + 1, Suits) Then
                    ' Diamonds and Hearts, Clubs and Spades are the same colour.
                    Cards(i).Value = CardValues.LeftBower
                    Cards(i).TheSuit = Trumps
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Waits DelayMS milliseconds while the table keeps painting and taking clicks.
    ''' </summary>
    Private Sub PauseIt()
        Dim Waited As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do While Waited.ElapsedMilliseconds < DelayMS
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ' The sounds play only with the sound on, and in the background so that play goes on.
    Private Sub PlaySound(ByVal Sound As Byte())
        If My.Settings.SoundOn Then
            My.Computer.Audio.Play(New IO.MemoryStream(Sound), AudioPlayMode.Background)
        End If
    End Sub

    Private Sub PlayCardSound()
        PlaySound(My.Resources.CardSound)
    End Sub

    Private Sub CardSndSlow()
        PlaySound(My.Resources.CardSlow)
    End Sub

    Private Sub PlayShuffle()
        PlaySound(My.Resources.Shuffle)
    End Sub

    Private Sub UhOh()
        PlaySound(My.Resources.UhOh)
    End Sub

    Private Sub Applause()
        PlaySound(My.Resources.Applause)
    End Sub

#Region "Bid Section"
    '========================================================|>>>Bid Section<<<|======================================================='

    Private Function GetPointsTrumps(ByVal Who As CardWhere, ByVal WhichSuit As Suits) As Short
        ' Scores the cards at Who as if WhichSuit were trump. A trump scores 12 for the nine up to
        ' 35 for the right bower, the same-colour jack scores 31, and an off-suit card scores 1 to
        ' 10. A five-card hand tops out at 35+31+30+25+20 = 141, well within Short.
        Dim PointsC As Short = 0
        Dim PointsS As Short = 0
        Dim PointsD As Short = 0
        Dim PointsH As Short = 0

        InitializeCards()

        ' Setup to evaluate trump points for diamonds.
        If WhichSuit = Suits.Diamonds Then
            ' Evaluate the rank of the cards for points.
            For Temp As Short = 1 To 24
                ' Cards is read at indexes 1 through 24, and only cards whose Position equals Who
                ' are scored.
                If Cards(Temp).Position = Who Then
                    If Cards(Temp).TheSuit = Suits.Diamonds Then
                        If Cards(Temp).Rank = Ranks.Nine Then
                            ' TWELVE POINTS  
                            PointsD = PointsD + 12
                        ElseIf Cards(Temp).Rank = Ranks.Ten Then
                            ' FIFTEEN Points
                            PointsD = PointsD + 15
                        ElseIf Cards(Temp).Rank = Ranks.Queen Then
                            ' TWENTY POINTS
                            PointsD = PointsD + 20
                        ElseIf Cards(Temp).Rank = Ranks.King Then
                            ' TWENTY FIVE POINTS
                            PointsD = PointsD + 25
                        ElseIf Cards(Temp).Rank = Ranks.Ace Then
                            ' THIRTY POINTS
                            PointsD = PointsD + 30
                        ElseIf Cards(Temp).Rank = Ranks.Jack Then
                            ' THIRTY FIVE POINTS
                            ' This card is the right bower
                            PointsD = PointsD + 35
                        End If
                    End If
                End If
            Next

            ' Check other suits to include the Jacks possibility.
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    ' Not covers the whole comparison, since VB evaluates = before Not; this loop
                    ' sees only non-diamond cards.
                    If Not Cards(Temp).TheSuit = Suits.Diamonds Then
                        If Cards(Temp).Rank = Ranks.Nine Then
                            PointsD = PointsD + 1
                        ElseIf Cards(Temp).Rank = Ranks.Ten Then
                            PointsD = PointsD + 2
                        ElseIf Cards(Temp).Rank = Ranks.Queen Then
                            PointsD = PointsD + 4
                        ElseIf Cards(Temp).Rank = Ranks.King Then
                            PointsD = PointsD + 5
                        ElseIf Cards(Temp).Rank = Ranks.Ace Then
                            PointsD = PointsD + 10
                        ElseIf Cards(Temp).Rank = Ranks.Jack And Not Cards(Temp).TheSuit = Suits.Hearts Then
                            PointsD = PointsD + 3
                        End If
                    End If
                End If
            Next

            ' Evaluate the suit of Jack of hearts (Diamonds are trump).
            For Temp As Short = 1 To 24
                ' This third pass adds only the left bower, which ranks just below the right bower
                ' at 31 against 35.
                If Cards(Temp).Position = Who Then
                    ' Check if its not a trump.
                    If Cards(Temp).TheSuit = Suits.Hearts Then
                        If Cards(Temp).Rank = Ranks.Jack Then
                            ' THIRTY ONE POINTS (Left Bower)
                            PointsD = PointsD + 31
                        End If
                    End If
                End If
            Next

            ' Example with diamonds trump: jack of diamonds 35, jack of hearts 31, ace of clubs
            ' 10, king of spades 5 and queen of clubs 4 give 85, exactly the pick-up threshold.
            Return PointsD
        End If

        ' Setup to evaluate trump points for Hearts.
        If WhichSuit = Suits.Hearts Then
            ' Evaluate the rank of the cards for points.
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    If Cards(Temp).TheSuit = Suits.Hearts Then
                        If Cards(Temp).Rank = Ranks.Nine Then
                            ' TWELVE POINTS  
                            PointsH = PointsH + 12
                        ElseIf Cards(Temp).Rank = Ranks.Ten Then
                            ' FIFTEEN Points
                            PointsH = PointsH + 15
                        ElseIf Cards(Temp).Rank = Ranks.Queen Then
                            ' TWENTY POINTS
                            PointsH = PointsH + 20
                        ElseIf Cards(Temp).Rank = Ranks.King Then
                            ' TWENTY FIVE POINTS
                            PointsH = PointsH + 25
                        ElseIf Cards(Temp).Rank = Ranks.Ace Then
                            ' THIRTY POINTS
                            PointsH = PointsH + 30
                        ElseIf Cards(Temp).Rank = Ranks.Jack Then
                            ' THIRTY FIVE POINTS
                            ' This card is the right bower
                            PointsH = PointsH + 35
                        End If
                    End If
                End If
            Next

            ' Check other suits to include the jacks possibility.
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    If Not Cards(Temp).TheSuit = Suits.Hearts Then
                        If Cards(Temp).Rank = Ranks.Nine Then
                            PointsH = PointsH + 1
                        ElseIf Cards(Temp).Rank = Ranks.Ten Then
                            PointsH = PointsH + 2
                        ElseIf Cards(Temp).Rank = Ranks.Queen Then
                            PointsH = PointsH + 4
                        ElseIf Cards(Temp).Rank = Ranks.King Then
                            PointsH = PointsH + 5
                        ElseIf Cards(Temp).Rank = Ranks.Ace Then
                            PointsH = PointsH + 10
                        ElseIf Cards(Temp).Rank = Ranks.Jack And Not Cards(Temp).TheSuit = Suits.Diamonds Then
                            PointsH = PointsH + 3
                        End If
                    End If
                End If
            Next

            ' Evaluate the suit of Jack of diamonds (hearts are trump).
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    ' Check if its not a trump.
                    If Cards(Temp).TheSuit = Suits.Diamonds Then
                        If Cards(Temp).Rank = Ranks.Jack Then
                            ' THIRTY ONE POINTS (Left Bower)
                            PointsH = PointsH + 31
                        End If
                    End If
                End If
            Next

            Return PointsH
        End If

        ' Check to see if the trumps are CLUBS.
        If WhichSuit = Suits.Clubs Then
            ' Evaluate the rank of the cards for points.
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    If Cards(Temp).TheSuit = Suits.Clubs Then
                        If Cards(Temp).Rank = Ranks.Nine Then
                            ' TWELVE POINTS  
                            PointsC = PointsC + 12
                        ElseIf Cards(Temp).Rank = Ranks.Ten Then
                            ' FIFTEEN Points
                            PointsC = PointsC + 15
                        ElseIf Cards(Temp).Rank = Ranks.Queen Then
                            ' TWENTY POINTS
                            PointsC = PointsC + 20
                        ElseIf Cards(Temp).Rank = Ranks.King Then
                            ' TWENTY FIVE POINTS
                            PointsC = PointsC + 25
                        ElseIf Cards(Temp).Rank = Ranks.Ace Then
                            ' THIRTY POINTS
                            PointsC = PointsC + 30
                        ElseIf Cards(Temp).Rank = Ranks.Jack Then
                            ' THIRTY FIVE POINTS
                            ' This card is the right bower
                            PointsC = PointsC + 35
                        End If
                    End If
                End If
            Next

            ' Check other suits to include the Jacks possibility.
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    If Not Cards(Temp).TheSuit = Suits.Clubs Then
                        If Cards(Temp).Rank = Ranks.Nine Then
                            PointsC = PointsC + 1
                        ElseIf Cards(Temp).Rank = Ranks.Ten Then
                            PointsC = PointsC + 2
                        ElseIf Cards(Temp).Rank = Ranks.Queen Then
                            PointsC = PointsC + 4
                        ElseIf Cards(Temp).Rank = Ranks.King Then
                            PointsC = PointsC + 5
                        ElseIf Cards(Temp).Rank = Ranks.Ace Then
                            PointsC = PointsC + 10
                        ElseIf Cards(Temp).Rank = Ranks.Jack And Not Cards(Temp).TheSuit = Suits.Spades Then
                            PointsC = PointsC + 3
                        End If
                    End If
                End If
            Next

            ' Evaluate the suit of Jack of spades (clubs are trump).
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    ' Check if its not a trump.
                    If Cards(Temp).TheSuit = Suits.Spades Then
                        If Cards(Temp).Rank = Ranks.Jack Then
                            ' THIRTY ONE POINTS (Left Bower)
                            PointsC = PointsC + 31
                        End If
                    End If
                End If
            Next

            Return PointsC
        End If

        If WhichSuit = Suits.Spades Then
            ' Evaluate the rank of the cards for points.
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    If Cards(Temp).TheSuit = Suits.Spades Then
                        If Cards(Temp).Rank = Ranks.Nine Then
                            ' TWELVE POINTS  
                            PointsS = PointsS + 12
                        ElseIf Cards(Temp).Rank = Ranks.Ten Then
                            ' FIFTEEN Points
                            PointsS = PointsS + 15
                        ElseIf Cards(Temp).Rank = Ranks.Queen Then
                            ' TWENTY POINTS
                            PointsS = PointsS + 20
                        ElseIf Cards(Temp).Rank = Ranks.King Then
                            ' TWENTY FIVE POINTS
                            PointsS = PointsS + 25
                        ElseIf Cards(Temp).Rank = Ranks.Ace Then
                            ' THIRTY POINTS
                            PointsS = PointsS + 30
                        ElseIf Cards(Temp).Rank = Ranks.Jack Then
                            ' THIRTY FIVE POINTS
                            ' This card is the right bower
                            PointsS = PointsS + 35
                        End If
                    End If
                End If
            Next

            ' Check other suits to include the Jacks possibility.
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    If Not Cards(Temp).TheSuit = Suits.Spades Then
                        If Cards(Temp).Rank = Ranks.Nine Then
                            PointsS = PointsS + 1
                        ElseIf Cards(Temp).Rank = Ranks.Ten Then
                            PointsS = PointsS + 2
                        ElseIf Cards(Temp).Rank = Ranks.Queen Then
                            PointsS = PointsS + 4
                        ElseIf Cards(Temp).Rank = Ranks.King Then
                            PointsS = PointsS + 5
                        ElseIf Cards(Temp).Rank = Ranks.Ace Then
                            PointsS = PointsS + 10
                        ElseIf Cards(Temp).Rank = Ranks.Jack And Not Cards(Temp).TheSuit = Suits.Clubs Then
                            PointsS = PointsS + 3
                        End If
                    End If
                End If
            Next

            ' Evaluate the suit of Jack of clubs (spades are trump).
            For Temp As Short = 1 To 24
                If Cards(Temp).Position = Who Then
                    ' Check if its not a trump.
                    If Cards(Temp).TheSuit = Suits.Clubs Then
                        If Cards(Temp).Rank = Ranks.Jack Then
                            ' THIRTY ONE POINTS (Left Bower)
                            PointsS = PointsS + 31
                        End If
                    End If
                End If
            Next

            Return PointsS
        End If
        ' Any other WhichSuit, such as NoSuit, scores 0, below the pick-up threshold.
        Return 0
    End Function

    ''' <summary>
    ''' Returns True when computer player Who says pick it up for ProposedTrump, judged by its
    ''' GetPointsTrumps score for that suit.
    ''' </summary>
    Private Function ComputerPicup(ByVal Who As Players) As Boolean
        Dim PointsC As Short         'Temp scoring for Clubs
        Dim PointsS As Short         'Temp scoring for Spades
        Dim PointsD As Short         'Temp scoring for Diamonds
        Dim PointsH As Short         'Temp scoring for Hearts

        InitializeCards()

        ' Setup variable defaults.
        ComputerPicup = False

        ' Only West, North and East get a status message; any other value goes straight to
        ' scoring.
        Select Case Who
            Case Players.West
                UpdateStatus(My.Settings.WestName & " deciding whether to Pass or say   Pick it Up.", 1)
                PauseIt()
            Case Players.North
                UpdateStatus(My.Settings.PartnerName & " is deciding whether to Pass or say Pick it Up.", 1)
                PauseIt()
            Case Players.East
                UpdateStatus(My.Settings.EastName & " is deciding whether to Pass or say Pick it Up.", 1)
                PauseIt()
        End Select

        ' The longer delay covers the decision; only the pass path at the end puts it back to
        ' Speed.
        DelayMS = My.Settings.Speed + 175

        ' Initialize computer evaluation variable.
        PointsC = 0
        PointsS = 0
        PointsD = 0
        PointsH = 0

        ' Calculate scores for all four suits.
        PointsD = GetPointsTrumps(Who, Suits.Diamonds)
        ' All four suits are scored, but only the one matching ProposedTrump decides the result.
        PointsC = GetPointsTrumps(Who, Suits.Clubs)
        PointsH = GetPointsTrumps(Who, Suits.Hearts)
        PointsS = GetPointsTrumps(Who, Suits.Spades)

        ' Pick it up when the proposed trump scores high enough.
        If ProposedTrump = Suits.Diamonds And PointsD >= 85 Then Return True
        If ProposedTrump = Suits.Hearts And PointsH >= 85 Then Return True
        If ProposedTrump = Suits.Spades And PointsS >= 85 Then Return True
        If ProposedTrump = Suits.Clubs And PointsC >= 85 Then Return True

        ' The computer passes.
        DelayMS = My.Settings.Speed
        Return ComputerPicup
    End Function

    ''' <summary>
    ''' Asks one player to pass or pick up the proposed trump. True means Trumps has been set and
    ''' ActionSwappingCards has run.
    ''' </summary>
    Private Function GetBidWho(ByVal Who As Players) As Boolean
        ' For computer players ComputerPicup overwrites this delay.
        DelayMS = My.Settings.Speed + 200

        ' Setup defaults.
        GetBidWho = False

        ' Setup based upon who is being asked.
        Select Case Who
            Case Players.South
                ' The human is asked.
                LblPInstruct.Text = My.Settings.PlayersName & " please click on Pass or Pick Up above."
                BtnPassS.Visible = True
                BtnPickItUpS.Visible = True
                PlayerHasBid = False
                ' DoEvents lets the form handle the Pass and Pick Up clicks while this loop waits.
                ' It exits only once PlayerHasBid becomes True, and any other queued form events
                ' also run inside it.
                Do
                    System.Windows.Forms.Application.DoEvents()
                Loop While Not PlayerHasBid
                ' Reset so the next bid waits for a new click instead of reusing this one.
                PlayerHasBid = False

                ' A False result from PlayerPickUp(1) counts as a pass.
                If Not PlayerPickUp(1) Then
                    PauseIt()
                    Beep()
                    Return False
                End If

                ' Player said PICK IT UP.
                Trumps = ProposedTrump
                ' Trumps must take the value before ProposedTrump is cleared to NoSuit; reversing
                ' these two lines would leave Trumps as NoSuit.
                ProposedTrump = Suits.NoSuit
                ' Trumps is passed here because ProposedTrump is now NoSuit.
                PlacePlayersTrumps(Players.South, Trumps)
                PauseIt()
                Beep()
                ActionSwappingCards()
                Return True

            Case Players.West
                ' The computer is asked.
                If Not ComputerPicup(Players.West) Then
                    ' Computer said PASS or does not pick it up.
                    lblWname.Text = My.Settings.WestName & " Pass"
                    UpdateStatus(My.Settings.WestName & " Passed.", 1)
                    PauseIt()
                    Beep()
                    Return False
                End If

                ' The computer said PICK IT UP.
                lblWname.Text = My.Settings.WestName & " Pick it Up."
                ' Setup the trumps
                Trumps = ProposedTrump
                ' Unlike the South branch, ProposedTrump keeps its value after a computer pick-up.
                PlacePlayersTrumps(Players.West, ProposedTrump)
                UpdateStatus(My.Settings.WestName & " said 'Pick it Up'. Dealer takes and drops card.", 1)
                PauseIt()
                Beep()
                ActionSwappingCards()
                ' West and East both set Maker(2) and North sets Maker(1); a South pick-up sets no
                ' Maker entry here.
                Maker(2) = True
                Return True

            Case Players.North
                ' The computer is asked.
                If Not ComputerPicup(Players.North) Then
                    ' Computer said PASS or does not pick it up.
                    LblName.Text = My.Settings.PartnerName & " Pass"
                    UpdateStatus(My.Settings.PartnerName & " Passed.", 1)
                    PauseIt()
                    Beep()
                    Return False
                End If

                ' The computer said PICK IT UP.
                LblName.Text = My.Settings.PartnerName & " Pick Up."
                ' Setup the trumps
                Trumps = ProposedTrump
                PlacePlayersTrumps(Players.North, ProposedTrump)
                UpdateStatus(My.Settings.PartnerName & " said 'Pick it Up'. Dealer takes and drops card.", 1)
                PauseIt()
                Beep()
                ActionSwappingCards()
                Maker(1) = True
                Return True

            Case Players.East
                ' The computer is asked.
                If Not ComputerPicup(Players.East) Then
                    ' Computer said PASS or does not pick it up.
                    LblEName.Text = My.Settings.EastName & " Pass"
                    UpdateStatus(My.Settings.EastName & " Passed.", 1)
                    PauseIt()
                    Beep()
                    Return False
                End If

                ' The computer said PICK IT UP.
                LblEName.Text = My.Settings.EastName & " Pick it Up."
                ' Setup the trumps
                Trumps = ProposedTrump
                PlacePlayersTrumps(Players.East, ProposedTrump)
                UpdateStatus(My.Settings.EastName & " said 'Pick it Up'. Dealer takes and drops card.", 1)
                PauseIt()
                Beep()
                ActionSwappingCards()
                Maker(2) = True
                Return True

            Case Else
                ' Any other Players value restores the base delay and counts as a pass.
                DelayMS = My.Settings.Speed
                Return GetBidWho
        End Select
    End Function

    '==============================================|>>>End of Bid Section<<<|====================================================='
#End Region

#End Region

End Class
