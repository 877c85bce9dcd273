' Handles the dealer's forced choice of trumps and the playing of one card into a trick on the
' Table form. MakeForcedBidTrumps scores each suit through GetPointsTrumps and then sets Trumps, a
' Maker flag and the seat's trump label. PlayTheCard handles a single play: it marks the card as
' played, calls HasPlayedNotice and then MoveCardPlayed for the status text and animation, and
' updates the shared trick state that the next play reads. Because of that shared state, the plays
' of a trick must arrive in order as positions 1 to 4. The Check functions scan Cards indexes 1 to
' 24 for a held right bower, a played bower or a held trump ace.
Option Strict Off
Option Explicit On

Imports System.Drawing

Partial Public Class Table
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Picks a trump suit for a dealer who must name one, in two passes. The first pass takes the
	''' first suit, in the order Diamonds, Clubs, Hearts, Spades, that is not ProposedTrump and
	''' whose score is at least every other suit's score. The fallback pass runs only when the first
	''' pass found nothing, and takes the first non-proposed suit with a score above zero. Only
	''' West, East and North have branches. For any other seat, or when every eligible suit scores
	''' zero, nothing is changed.
	''' </summary>
	Private Sub MakeForcedBidTrumps(ByVal Who As Players)
		Dim DiamondsSuitValue As Short = 0
		Dim ClubsSuitValue As Short = 0
		Dim HeartsSuitValue As Short = 0
		Dim SpadesSuitValue As Short = 0

		' The Players value is passed as a CardWhere, so this relies on the two enums sharing numbers
		' for each seat.
		DiamondsSuitValue = GetPointsTrumps(Who, Suits.Diamonds)
		ClubsSuitValue = GetPointsTrumps(Who, Suits.Clubs)
		HeartsSuitValue = GetPointsTrumps(Who, Suits.Hearts)
		SpadesSuitValue = GetPointsTrumps(Who, Suits.Spades)

		' The proposed suit's score still counts in these comparisons. Example with ProposedTrump
		' = Hearts and scores D=3, C=5, H=5, S=2: Diamonds fails because 3 < 5, and Clubs passes
		' because 5 >= 5, 2 and 3. If instead H=7 and the others score 3, 2 and 1, no suit passes
		' here, and the fallback below picks Diamonds.
		If ProposedTrump <> Suits.Diamonds Then
			If DiamondsSuitValue >= HeartsSuitValue And DiamondsSuitValue >= SpadesSuitValue And DiamondsSuitValue >= ClubsSuitValue Then
				If Who = Players.West Then
					UpdateStatus(My.Settings.WestName & " has made forced bid as dealer of Diamonds.", 1)
					LblWestTrumps.Image = My.Resources.DiamondsBig
					LblWestTrumps.Visible = True
					Trumps = Suits.Diamonds
					' Clearing ProposedTrump to NoSuit means the suit checks in the blocks below
					' see no proposed suit for the rest of the hand.
					ProposedTrump = Suits.NoSuit
					Beep()
					' West and East set Maker(2) and North sets Maker(1), so the index records the
					' side that named trumps rather than the seat.
					Maker(2) = True
					Exit Sub
				ElseIf Who = Players.East Then
					UpdateStatus(My.Settings.EastName & " has made forced bid as dealer of Diamonds.", 1)
					LblEastTrumps.Image = My.Resources.DiamondsBig
					LblEastTrumps.Visible = True
					Trumps = Suits.Diamonds
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(2) = True
					Exit Sub
				ElseIf Who = Players.North Then
					UpdateStatus(My.Settings.PartnerName & " has made forced bid as dealer of Diamonds.", 1)
					LblNorthTrumps.Image = My.Resources.DiamondsBig
					LblNorthTrumps.Visible = True
					Trumps = Suits.Diamonds
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(1) = True
					Exit Sub
				End If
			End If
		End If
		' Each block is only reached if the earlier blocks did not exit. On a tie, the suit tested
		' first wins: with D=C=4 and no higher score, Diamonds is chosen.
		If ProposedTrump <> Suits.Clubs Then
			If ClubsSuitValue >= HeartsSuitValue And ClubsSuitValue >= SpadesSuitValue And ClubsSuitValue >= DiamondsSuitValue Then
				If Who = Players.West Then
					UpdateStatus(My.Settings.WestName & " has made forced bid as dealer of Clubs.", 1)
					LblWestTrumps.Image = My.Resources.ClubsBig
					LblWestTrumps.Visible = True
					Trumps = Suits.Clubs
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(2) = True
					Exit Sub
				ElseIf Who = Players.East Then
					UpdateStatus(My.Settings.EastName & " has made forced bid as dealer of Clubs.", 1)
					LblEastTrumps.Image = My.Resources.ClubsBig
					LblEastTrumps.Visible = True
					Trumps = Suits.Clubs
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(2) = True
					Exit Sub
				ElseIf Who = Players.North Then
					UpdateStatus(My.Settings.PartnerName & " has made forced bid as dealer of Clubs.", 1)
					LblNorthTrumps.Image = My.Resources.ClubsBig
					LblNorthTrumps.Visible = True
					Trumps = Suits.Clubs
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(1) = True
					Exit Sub
				End If
			End If
		End If
		If ProposedTrump <> Suits.Hearts Then
			If HeartsSuitValue >= ClubsSuitValue And HeartsSuitValue >= SpadesSuitValue And HeartsSuitValue >= DiamondsSuitValue Then
				If Who = Players.West Then
					UpdateStatus(My.Settings.WestName & " has made forced bid as dealer of Hearts.", 1)
					LblWestTrumps.Image = My.Resources.HeartsBig
					LblWestTrumps.Visible = True
					Trumps = Suits.Hearts
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(2) = True
					Exit Sub
				ElseIf Who = Players.East Then
					UpdateStatus(My.Settings.EastName & " has made forced bid as dealer of Hearts.", 1)
					LblEastTrumps.Image = My.Resources.HeartsBig
					LblEastTrumps.Visible = True
					Trumps = Suits.Hearts
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(2) = True
					Exit Sub
				ElseIf Who = Players.North Then
					UpdateStatus(My.Settings.PartnerName & " has made forced bid as dealer of Hearts.", 1)
					LblNorthTrumps.Image = My.Resources.HeartsBig
					LblNorthTrumps.Visible = True
					Trumps = Suits.Hearts
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(1) = True
					Exit Sub
				End If
			End If
		End If
		If ProposedTrump <> Suits.Spades Then
			If SpadesSuitValue >= ClubsSuitValue And SpadesSuitValue >= HeartsSuitValue And SpadesSuitValue >= DiamondsSuitValue Then
				If Who = Players.West Then
					UpdateStatus(My.Settings.WestName & " has made forced bid as dealer of Spades.", 1)
					LblWestTrumps.Image = My.Resources.SpadesBig
					LblWestTrumps.Visible = True
					Trumps = Suits.Spades
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(2) = True
					Exit Sub
				ElseIf Who = Players.East Then
					UpdateStatus(My.Settings.EastName & " has made forced bid as dealer of Spades.", 1)
					LblEastTrumps.Image = My.Resources.SpadesBig
					LblEastTrumps.Visible = True
					Trumps = Suits.Spades
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(2) = True
					Exit Sub
				ElseIf Who = Players.North Then
					UpdateStatus(My.Settings.PartnerName & " has made forced bid as dealer of Spades.", 1)
					LblNorthTrumps.Image = My.Resources.SpadesBig
					LblNorthTrumps.Visible = True
					Trumps = Suits.Spades
					ProposedTrump = Suits.NoSuit
					Beep()
					Maker(1) = True
					Exit Sub
				End If
			End If
		End If

		' The fallback order differs from the first pass: Diamonds, Spades, Clubs, Hearts. A suit
		' needs a score above zero to be named here.
		If Who = Players.West Then
			If Suits.Diamonds <> ProposedTrump And DiamondsSuitValue > 0 Then
				UpdateStatus(My.Settings.WestName & " has made forced bid as dealer of Diamonds.", 1)
				LblWestTrumps.Image = My.Resources.DiamondsBig
				LblWestTrumps.Visible = True
				Trumps = Suits.Diamonds
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(2) = True
			ElseIf Suits.Spades <> ProposedTrump And SpadesSuitValue > 0 Then
				UpdateStatus(My.Settings.WestName & " has made forced bid as dealer of Spades.", 1)
				LblWestTrumps.Image = My.Resources.SpadesBig
				LblWestTrumps.Visible = True
				Trumps = Suits.Spades
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(2) = True
			ElseIf Suits.Clubs <> ProposedTrump And ClubsSuitValue > 0 Then
				UpdateStatus(My.Settings.WestName & " has made forced bid as dealer of Clubs.", 1)
				LblWestTrumps.Image = My.Resources.ClubsBig
				LblWestTrumps.Visible = True
				Trumps = Suits.Clubs
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(2) = True
			ElseIf Suits.Hearts <> ProposedTrump And HeartsSuitValue > 0 Then
				UpdateStatus(My.Settings.WestName & " has made forced bid as dealer of Hearts.", 1)
				LblWestTrumps.Image = My.Resources.HeartsBig
				LblWestTrumps.Visible = True
				Trumps = Suits.Hearts
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(2) = True
			End If
		ElseIf Who = Players.North Then
			If Suits.Diamonds <> ProposedTrump And DiamondsSuitValue > 0 Then
				UpdateStatus(My.Settings.PartnerName & " has made forced bid as dealer of Diamonds.", 1)
				LblNorthTrumps.Image = My.Resources.DiamondsBig
				LblNorthTrumps.Visible = True
				Trumps = Suits.Diamonds
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(1) = True
			ElseIf Suits.Spades <> ProposedTrump And SpadesSuitValue > 0 Then
				UpdateStatus(My.Settings.PartnerName & " has made forced bid as dealer of Spades.", 1)
				LblNorthTrumps.Image = My.Resources.SpadesBig
				LblNorthTrumps.Visible = True
				Trumps = Suits.Spades
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(1) = True
			ElseIf Suits.Clubs <> ProposedTrump And ClubsSuitValue > 0 Then
				UpdateStatus(My.Settings.PartnerName & " has made forced bid as dealer of Clubs.", 1)
				LblNorthTrumps.Image = My.Resources.ClubsBig
				LblNorthTrumps.Visible = True
				Trumps = Suits.Clubs
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(1) = True
			ElseIf Suits.Hearts <> ProposedTrump And HeartsSuitValue > 0 Then
				UpdateStatus(My.Settings.PartnerName & " has made forced bid as dealer of Hearts.", 1)
				LblNorthTrumps.Image = My.Resources.HeartsBig
				LblNorthTrumps.Visible = True
				Trumps = Suits.Hearts
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(1) = True
			End If
		ElseIf Who = Players.East Then
			If Suits.Diamonds <> ProposedTrump And DiamondsSuitValue > 0 Then
				UpdateStatus(My.Settings.EastName & " has made forced bid as dealer of Diamonds.", 1)
				LblEastTrumps.Image = My.Resources.DiamondsBig
				LblEastTrumps.Visible = True
				Trumps = Suits.Diamonds
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(2) = True
			ElseIf Suits.Spades <> ProposedTrump And SpadesSuitValue > 0 Then
				UpdateStatus(My.Settings.EastName & " has made forced bid as dealer of Spades.", 1)
				LblEastTrumps.Image = My.Resources.SpadesBig
				LblEastTrumps.Visible = True
				Trumps = Suits.Spades
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(2) = True
			ElseIf Suits.Clubs <> ProposedTrump And ClubsSuitValue > 0 Then
				UpdateStatus(My.Settings.EastName & " has made forced bid as dealer of Clubs.", 1)
				LblEastTrumps.Image = My.Resources.ClubsBig
				LblEastTrumps.Visible = True
				Trumps = Suits.Clubs
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(2) = True
			ElseIf Suits.Hearts <> ProposedTrump And HeartsSuitValue > 0 Then
				UpdateStatus(My.Settings.EastName & " has made forced bid as dealer of Hearts.", 1)
				LblEastTrumps.Image = My.Resources.HeartsBig
				LblEastTrumps.Visible = True
				Trumps = Suits.Hearts
				ProposedTrump = Suits.NoSuit
				Beep()
				Maker(2) = True
			End If
		End If

	End Sub
	''' <summary>
	''' Posts the "played" status line for the given seat and waits once. DelayMS is raised by 100
	''' only for this pause and then set back to the plain Speed value. If the seat matches no
	''' branch, nothing is shown, but DelayMS is still reset.
	''' </summary>
	Private Sub HasPlayedNotice(ByVal WhichPlayer As Players, ByVal WhichCard As Short)

		DelayMS = My.Settings.Speed + 100

		If WhichPlayer = Players.South Then
			' Cards(WhichCard) supplies the display name, so WhichCard must be a valid index into
			' Cards.
			UpdateStatus(My.Settings.PlayersName & " played " & Cards(WhichCard).DisplayName, 1)
			PauseIt()
		ElseIf WhichPlayer = Players.West Then
			UpdateStatus(My.Settings.WestName & " played " & Cards(WhichCard).DisplayName, 1)
			PauseIt()
		ElseIf WhichPlayer = Players.North Then
			UpdateStatus(My.Settings.PartnerName & " played " & Cards(WhichCard).DisplayName, 1)
			PauseIt()
		ElseIf WhichPlayer = Players.East Then
			UpdateStatus(My.Settings.EastName & " played " & Cards(WhichCard).DisplayName, 1)
			PauseIt()
		End If

		DelayMS = My.Settings.Speed

	End Sub

	''' <summary>
	''' Animates a played card in two steps for the given seat: first to a point near that seat's
	''' hand, then to its spot in the middle of the table. It then plays the card sound and re-sorts
	''' that seat's hand. The pause per step is Speed + 50, restored to Speed at the end.
	''' </summary>
	Private Sub MoveCardPlayed(ByVal WhichBot As Players, ByVal WhichCard As Short)

		DelayMS = My.Settings.Speed + 50

		Select Case WhichBot
			Case Players.West
				' The face image is assigned first, so a card that was shown face down is turned
				' up before it moves.
				TheCards(WhichCard).Image = Cards(WhichCard).CardImage
				TheCards(WhichCard).BringToFront()
				' BringToFront is repeated after each move so the moving card stays above any card
				' boxes it passes over.
				TheCards(WhichCard).Location = New Point(154, 216)
				TheCards(WhichCard).BringToFront()
				PauseIt()
				TheCards(WhichCard).Location = New Point(253, 238)
				TheCards(WhichCard).BringToFront()
				PauseIt()
				' CardPlayed is set before SortHand runs for the same seat, so the sort sees the
				' card as already played.
				Cards(WhichCard).CardPlayed = True
				CardSndSlow()
				PauseIt()
				SortHand(Players.West)
			Case Players.North
				TheCards(WhichCard).Image = Cards(WhichCard).CardImage
				TheCards(WhichCard).BringToFront()
				TheCards(WhichCard).Location = New Point(327, 109)
				TheCards(WhichCard).BringToFront()
				PauseIt()
				TheCards(WhichCard).Location = New Point(339, 172)
				TheCards(WhichCard).BringToFront()
				PauseIt()
				Cards(WhichCard).CardPlayed = True
				CardSndSlow()
				PauseIt()
				SortHand(Players.North)
			Case Players.East
				TheCards(WhichCard).Image = Cards(WhichCard).CardImage
				TheCards(WhichCard).BringToFront()
				TheCards(WhichCard).Location = New Point(550, 221)
				TheCards(WhichCard).BringToFront()
				PauseIt()
				TheCards(WhichCard).Location = New Point(425, 238)
				TheCards(WhichCard).BringToFront()
				PauseIt()
				Cards(WhichCard).CardPlayed = True
				CardSndSlow()
				PauseIt()
				SortHand(Players.East)
			Case Players.South
				TheCards(WhichCard).Image = Cards(WhichCard).CardImage
				TheCards(WhichCard).BringToFront()
				TheCards(WhichCard).Location = New Point(350, 337)
				TheCards(WhichCard).BringToFront()
				PauseIt()
				TheCards(WhichCard).Location = New Point(339, 301)
				TheCards(WhichCard).BringToFront()
				PauseIt()
				Cards(WhichCard).CardPlayed = True
				CardSndSlow()
				PauseIt()
				SortHand(Players.South)
		End Select

		DelayMS = My.Settings.Speed

	End Sub

	''' <summary>
	''' Records a play and updates the trick's current winner. PlayingWhatPosition is 1 for the lead
	''' through 4 for the last card. Any other value only marks the card and animates it, leaving
	''' the trick state untouched.
	''' </summary>
	Private Sub PlayTheCard(ByVal WhichBot As Players, ByVal WhatCard As Short, ByVal PlayingWhatPosition As Byte)

		' The card's Position becomes TheDeck before the notice and the move, so it no longer
		' counts as held by the seat during the SortHand call inside MoveCardPlayed.
		Cards(WhatCard).Position = CardWhere.TheDeck
		Cards(WhatCard).CardPlayed = True

		Select Case WhichBot
			Case Players.South

				HasPlayedNotice(Players.South, WhatCard)

			Case Players.West

				HasPlayedNotice(Players.West, WhatCard)

			Case Players.North

				HasPlayedNotice(Players.North, WhatCard)

			Case Players.East

				HasPlayedNotice(Players.East, WhatCard)

		End Select

		MoveCardPlayed(WhichBot, WhatCard)

		' The lead sets the baseline: its suit becomes StartSuit, and it is the highest card so
		' far, owned by PlayerLeading.
		If PlayingWhatPosition = 1 Then
			StartCard = WhatCard
			StartSuit = Cards(WhatCard).TheSuit
			HighestCardPlayedSoFar = StartCard
			PlayerHighestCardPlayed = PlayerLeading
		ElseIf PlayingWhatPosition = 2 Then
			SecondCard = WhatCard
			SecondSuit = Cards(WhatCard).TheSuit
			' The second card beats the lead only by following suit with a higher Value, or by
			' trumping a lead that is not trumps. A card of any other suit leaves the lead
			' winning.
			If SecondSuit = StartSuit Then
				If Cards(SecondCard).Value > Cards(StartCard).Value Then
					HighestCardPlayedSoFar = SecondCard
					PlayerHighestCardPlayed = PlayingSecond
				End If
			ElseIf StartSuit <> Trumps And SecondSuit = Trumps Then
				HighestCardPlayedSoFar = SecondCard
				PlayerHighestCardPlayed = PlayingSecond
			End If
		ElseIf PlayingWhatPosition = 3 Then
			ThirdCard = WhatCard
			ThirdSuit = Cards(WhatCard).TheSuit
			' From the third card on, the test compares against the current highest card's suit,
			' not the led suit. Example with Hearts as trumps: a Clubs lead is trumped by the
			' second player. A third card of Clubs, even the Ace, then cannot win, but a higher
			' Heart takes the trick.
			If ThirdSuit = Cards(HighestCardPlayedSoFar).TheSuit Then
				If Cards(ThirdCard).Value > Cards(HighestCardPlayedSoFar).Value Then
					HighestCardPlayedSoFar = ThirdCard
					PlayerHighestCardPlayed = PlayingThird
				End If
			ElseIf Cards(HighestCardPlayedSoFar).TheSuit <> Trumps And ThirdSuit = Trumps Then
				HighestCardPlayedSoFar = ThirdCard
				PlayerHighestCardPlayed = PlayingThird
			End If
		ElseIf PlayingWhatPosition = 4 Then
			FourthCard = WhatCard
			FourthSuit = Cards(WhatCard).TheSuit
			If FourthSuit = Cards(HighestCardPlayedSoFar).TheSuit Then
				If Cards(FourthCard).Value > Cards(HighestCardPlayedSoFar).Value Then
					HighestCardPlayedSoFar = FourthCard
					PlayerHighestCardPlayed = PlayingFourth
				End If
			ElseIf Cards(HighestCardPlayedSoFar).TheSuit <> Trumps And FourthSuit = Trumps Then
				HighestCardPlayedSoFar = FourthCard
				PlayerHighestCardPlayed = PlayingFourth
			End If
		End If

	End Sub

	''' <summary>
	''' Returns the Cards index of the right bower held by WhichBot, or 0 if that seat holds none.
	''' Valid indexes start at 1, so 0 cannot be mistaken for a card. InitializeCards is called on
	''' every call before the scan.
	''' </summary>
	Private Function CheckForRightBower(ByVal WhichBot As Players) As Short

		InitializeCards()

		Dim X As Short

		For X = 1 To 4 * 6
			' Position is compared with a Players value, which relies on the same seat numbering
			' noted in MakeForcedBidTrumps.
			If Cards(X).Position = WhichBot Then
				If Cards(X).Value = CardValues.RightBower Then
					Return X
				End If
			End If
		Next X

		Return 0

	End Function
	''' <summary>
	''' True as soon as a left bower whose TheSuit equals WhichSuit is found with CardPlayed set.
	''' Otherwise False after checking all 24 cards.
	''' </summary>
	Private Function CheckLeftBowerPlayed(ByVal WhichSuit As Suits) As Boolean

		For X = 1 To 4 * 6
			If Cards(X).TheSuit = WhichSuit Then
				If Cards(X).Value = CardValues.LeftBower Then
					If Cards(X).CardPlayed = True Then
						Return True
					End If
				End If
			End If
		Next X

		Return False

	End Function

	''' <summary>
	''' Same scan as CheckLeftBowerPlayed, but for the right bower.
	''' </summary>
	Private Function CheckRightBowerPlayed(ByVal WhichSuit As Suits) As Boolean

		For X = 1 To 4 * 6
			If Cards(X).TheSuit = WhichSuit Then
				If Cards(X).Value = CardValues.RightBower Then
					If Cards(X).CardPlayed = True Then
						Return True
					End If
				End If
			End If
		Next X

		Return False

	End Function

	''' <summary>
	''' Returns the index of WhichBot's ace of WhichSuit only when WhichSuit is trumps and both
	''' bowers of that suit have been played. Otherwise it returns 0.
	''' </summary>
	Private Function CheckPlayAceTrumps(ByVal WhichBot As Players, ByVal WhichSuit As Suits) As Short

		Dim X As Short

		For X = 1 To 4 * 6
			' The outer loop only checks that the seat holds at least one card of WhichSuit. The
			' inner loop then looks for the ace. If the seat holds no ace, the inner scan repeats
			' for each held card of the suit and the function still ends with 0.
			If Cards(X).Position = WhichBot Then
				If Cards(X).TheSuit = WhichSuit Then
					If WhichSuit = Trumps Then
						' The ace is only worth playing here once the two bowers, which outrank it
						' in trumps, are gone. Both checks look only at cards with TheSuit equal
						' to WhichSuit.
						If CheckLeftBowerPlayed(WhichSuit) = True And CheckRightBowerPlayed(WhichSuit) = True Then
							For Z = 1 To 4 * 6
								If Cards(Z).Position = WhichBot Then
									If Cards(Z).TheSuit = WhichSuit Then
										If Cards(Z).Rank = Ranks.Ace Then
											Return Z
										End If
									End If
								End If
							Next Z
						End If
					End If
				End If
			End If
		Next X

		Return 0

	End Function

End Class
