' Runs the second round of trump bidding, in which each seat gets one chance to name a trump suit
' other than ProposedTrump. GetSuitWantedTrumps walks the seats in the order West, North, East,
' South, starting at PlayerLeading. Computer seats decide through GetBidSuitsTrumps, and the human
' seat decides through BidBox, with CheckSuitToBlock first disabling the proposed suit. Trumps is
' the shared result: each computer turn resets it to NoSuit, and the first seat that sets it ends
' the round. If all four seats pass, MakeForcedBidTrumps(Dealer) chooses the trump.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides for one computer seat (West, North or East) whether to name a trump, and applies the
    ''' outcome to the shared state and the table labels. A South value matches no case, so it only
    ''' resets Trumps and computes the totals. The caller learns the result only through Trumps: it
    ''' stays NoSuit on a pass.
    ''' </summary>
    Private Sub GetBidSuitsTrumps(ByVal Who As Players)
        Dim PointsD As Short
        Dim PointsC As Short
        Dim PointsH As Short
        Dim PointsS As Short

        ' DelayMS is set before any PauseIt call in this method, as the Speed setting plus 50.
        DelayMS = My.Settings.Speed + 50

        ' Resetting Trumps here is what lets GetSuitWantedTrumps read a pass as Trumps = NoSuit
        ' after each call.
        Trumps = Suits.NoSuit
        PointsD = 0
        PointsC = 0
        PointsH = 0
        PointsS = 0

        ' These four totals belong to whichever seat Who names.
        PointsD = GetPointsTrumps(Who, Suits.Diamonds)
        PointsC = GetPointsTrumps(Who, Suits.Clubs)
        PointsH = GetPointsTrumps(Who, Suits.Hearts)
        PointsS = GetPointsTrumps(Who, Suits.Spades)

        ' The four branches in each case follow one rule: a suit is named only if it is not
        ' ProposedTrump, its total is strictly greater than each of the other three totals, and it
        ' is at least 80. At most one suit can be the strict maximum, so the order of the branches
        ' never changes the result.
        Select Case Who

            Case Players.West
                ' Because each test also compares against the blocked suit, a seat whose best suit
                ' is ProposedTrump always passes. For example, with ProposedTrump = Diamonds, D =
                ' 85, C = 70, H = 40 and S = 30, Diamonds is blocked and Clubs fails PointsC >
                ' PointsD. A tie also means a pass: with D = 90, H = 90 and C, S lower, neither D
                ' nor H is strictly greatest.
                If ProposedTrump <> Suits.Diamonds AndAlso (PointsD > PointsH And PointsD > PointsS And PointsD > PointsC) AndAlso PointsD >= 80 Then
                    UpdateStatus(My.Settings.WestName & " made Diamonds Trumps.", 1)
                    LblWestTrumps.Image = My.Resources.DiamondsBig
                    LblWestTrumps.Visible = True
                    Trumps = Suits.Diamonds
                    ' After a trump is made, the proposed suit no longer blocks anything, so it is
                    ' cleared.
                    ProposedTrump = Suits.NoSuit
                    ' All four name labels are rewritten here, which removes any "Pass 2" suffix
                    ' that an earlier seat's pass added this round.
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    ' West and East both set Maker(2), while North sets Maker(1), so the index is
                    ' shared by the West and East seats.
                    Maker(2) = True
                    ModVarsSetUp.Beep()
                    PauseIt()
                ElseIf ProposedTrump <> Suits.Clubs AndAlso (PointsC > PointsH And PointsC > PointsS And PointsC > PointsD) AndAlso PointsC >= 80 Then
                    UpdateStatus(My.Settings.WestName & " made Clubs Trumps.", 1)
                    LblWestTrumps.Image = My.Resources.ClubsBig
                    LblWestTrumps.Visible = True
                    Trumps = Suits.Clubs
                    ProposedTrump = Suits.NoSuit
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    Maker(2) = True
                    ModVarsSetUp.Beep()
                    PauseIt()
                ElseIf ProposedTrump <> Suits.Hearts AndAlso (PointsH > PointsS And PointsH > PointsC And PointsH > PointsD) AndAlso PointsH >= 80 Then
                    UpdateStatus(My.Settings.WestName & " made Hearts Trumps.", 1)
                    LblWestTrumps.Image = My.Resources.HeartsBig
                    LblWestTrumps.Visible = True
                    Trumps = Suits.Hearts
                    ProposedTrump = Suits.NoSuit
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    Maker(2) = True
                    ModVarsSetUp.Beep()
                    PauseIt()
                ElseIf ProposedTrump <> Suits.Spades AndAlso (PointsS > PointsH And PointsS > PointsC And PointsS > PointsD) AndAlso PointsS >= 80 Then
                    UpdateStatus(My.Settings.WestName & " made Spades Trumps.", 1)
                    LblWestTrumps.Image = My.Resources.SpadesBig
                    LblWestTrumps.Visible = True
                    Trumps = Suits.Spades
                    ProposedTrump = Suits.NoSuit
                    ' This branch sets Maker(2) before rewriting the labels rather than after, but
                    ' the resulting state is the same as in the other branches.
                    Maker(2) = True
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    ModVarsSetUp.Beep()
                    PauseIt()
                Else
                    ' On a pass, only West's own label changes. "Pass 2" is appended with no
                    ' separating space and stays until some seat makes trump.
                    UpdateStatus(My.Settings.WestName & " has declined to name Trump suit.", 1)
                    lblWname.Text = My.Settings.WestName & "Pass 2"
                    ModVarsSetUp.Beep()
                    PauseIt()
                End If

            ' Same rule as West, but the made-trump flag goes to Maker(1) and the badge to
            ' LblNorthTrumps.
            Case Players.North
                If ProposedTrump <> Suits.Diamonds AndAlso (PointsD > PointsH And PointsD > PointsS And PointsD > PointsC) AndAlso PointsD >= 80 Then
                    UpdateStatus(My.Settings.PartnerName & " made Diamonds Trumps.", 1)
                    LblNorthTrumps.Image = My.Resources.DiamondsBig
                    LblNorthTrumps.Visible = True
                    Trumps = Suits.Diamonds
                    ProposedTrump = Suits.NoSuit
                    Maker(1) = True
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    ModVarsSetUp.Beep()
                    PauseIt()
                ElseIf ProposedTrump <> Suits.Clubs AndAlso (PointsC > PointsH And PointsC > PointsS And PointsC > PointsD) AndAlso PointsC >= 80 Then
                    UpdateStatus(My.Settings.PartnerName & " made Clubs Trumps.", 1)
                    LblNorthTrumps.Image = My.Resources.ClubsBig
                    LblNorthTrumps.Visible = True
                    Trumps = Suits.Clubs
                    ProposedTrump = Suits.NoSuit
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    Maker(1) = True
                    ModVarsSetUp.Beep()
                    PauseIt()
                ElseIf ProposedTrump <> Suits.Hearts AndAlso (PointsH > PointsS And PointsH > PointsC And PointsH > PointsD) AndAlso PointsH >= 80 Then
                    UpdateStatus(My.Settings.PartnerName & " made Hearts Trumps.", 1)
                    LblNorthTrumps.Image = My.Resources.HeartsBig
                    LblNorthTrumps.Visible = True
                    Trumps = Suits.Hearts
                    ProposedTrump = Suits.NoSuit
                    Maker(1) = True
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    ModVarsSetUp.Beep()
                    PauseIt()
                ElseIf ProposedTrump <> Suits.Spades AndAlso (PointsS > PointsH And PointsS > PointsC And PointsS > PointsD) AndAlso PointsS >= 80 Then
                    UpdateStatus(My.Settings.PartnerName & " made Spades Trumps.", 1)
                    LblNorthTrumps.Image = My.Resources.SpadesBig
                    LblNorthTrumps.Visible = True
                    Trumps = Suits.Spades
                    ProposedTrump = Suits.NoSuit
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    Maker(1) = True
                    ModVarsSetUp.Beep()
                    PauseIt()
                Else
                    UpdateStatus(My.Settings.PartnerName & " has declined to name Trump suit.", 1)
                    ' North's pass marker goes on LblName, the label that the other branches fill
                    ' with PartnerName.
                    LblName.Text = My.Settings.PartnerName & "Pass 2"
                    ModVarsSetUp.Beep()
                    PauseIt()
                End If

            ' Same rule as West, including Maker(2). The badge goes to LblEastTrumps, and a pass
            ' is marked on LblEName.
            Case Players.East
                If ProposedTrump <> Suits.Diamonds AndAlso (PointsD > PointsH And PointsD > PointsS And PointsD > PointsC) AndAlso PointsD >= 80 Then
                    UpdateStatus(My.Settings.EastName & " made Diamonds Trumps.", 1)
                    LblEastTrumps.Image = My.Resources.DiamondsBig
                    LblEastTrumps.Visible = True
                    Trumps = Suits.Diamonds
                    ProposedTrump = Suits.NoSuit
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    Maker(2) = True
                    ModVarsSetUp.Beep()
                    PauseIt()
                ElseIf ProposedTrump <> Suits.Clubs AndAlso (PointsC > PointsH And PointsC > PointsS And PointsC > PointsD) AndAlso PointsC >= 80 Then
                    UpdateStatus(My.Settings.EastName & " made Clubs Trumps.", 1)
                    LblEastTrumps.Image = My.Resources.ClubsBig
                    LblEastTrumps.Visible = True
                    Trumps = Suits.Clubs
                    ProposedTrump = Suits.NoSuit
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    Maker(2) = True
                    ModVarsSetUp.Beep()
                    PauseIt()
                ElseIf ProposedTrump <> Suits.Hearts AndAlso (PointsH > PointsS And PointsH > PointsC And PointsH > PointsD) AndAlso PointsH >= 80 Then
                    UpdateStatus(My.Settings.EastName & " made Hearts Trumps.", 1)
                    LblEastTrumps.Image = My.Resources.HeartsBig
                    LblEastTrumps.Visible = True
                    Trumps = Suits.Hearts
                    ProposedTrump = Suits.NoSuit
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    Maker(2) = True
                    ModVarsSetUp.Beep()
                    PauseIt()
                ElseIf ProposedTrump <> Suits.Spades AndAlso (PointsS > PointsH And PointsS > PointsC And PointsS > PointsD) AndAlso PointsS >= 80 Then
                    UpdateStatus(My.Settings.EastName & " made Spades Trumps.", 1)
                    LblEastTrumps.Image = My.Resources.SpadesBig
                    LblEastTrumps.Visible = True
                    Trumps = Suits.Spades
                    ProposedTrump = Suits.NoSuit
                    lblWname.Text = My.Settings.WestName
                    LblEName.Text = My.Settings.EastName
                    LblName.Text = My.Settings.PartnerName
                    LblSname.Text = My.Settings.PlayersName
                    Maker(2) = True
                    ModVarsSetUp.Beep()
                    PauseIt()
                Else
                    UpdateStatus(My.Settings.EastName & " has declined to name Trump suit.", 1)
                    LblEName.Text = My.Settings.EastName & "Pass 2"
                    ModVarsSetUp.Beep()
                    PauseIt()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Before the human bids, enables three suit radio buttons and disables only the one for
    ''' ProposedTrump. If ProposedTrump is NoSuit or any value not listed, no case matches and the
    ''' buttons keep their previous Enabled states.
    ''' </summary>
    Private Sub CheckSuitToBlock()

        Select Case ProposedTrump

            Case Suits.Diamonds
                RBDiamonds.Enabled = False
                RBSpades.Enabled = True
                RBClubs.Enabled = True
                RBHearts.Enabled = True

            Case Suits.Clubs
                RBDiamonds.Enabled = True
                RBSpades.Enabled = True
                RBClubs.Enabled = False
                RBHearts.Enabled = True

            Case Suits.Hearts
                RBDiamonds.Enabled = True
                RBSpades.Enabled = True
                RBClubs.Enabled = True
                RBHearts.Enabled = False

            Case Suits.Spades
                RBDiamonds.Enabled = True
                RBSpades.Enabled = False
                RBClubs.Enabled = True
                RBHearts.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' Gives each seat one turn in the fixed order West, North, East, South, wrapping around from
    ''' PlayerLeading. For example, North leading gives North, East, South, West. After every turn,
    ''' a Trumps value other than NoSuit ends the method at once, so later seats are never asked.
    ''' </summary>
    Sub GetSuitWantedTrumps()

        Select Case PlayerLeading

            Case Players.West
                GetBidSuitsTrumps(Players.West)
                If Trumps <> Suits.NoSuit Then Exit Sub
                GetBidSuitsTrumps(Players.North)
                If Trumps <> Suits.NoSuit Then Exit Sub
                GetBidSuitsTrumps(Players.East)
                If Trumps <> Suits.NoSuit Then Exit Sub
                ' The blocked suit has to be set before BidBox is shown, so the human cannot pick
                ' ProposedTrump.
                CheckSuitToBlock()
                BidBox.Visible = True
                BidBox.BringToFront()
                LblPInstruct.Text = My.Settings.PlayersName & " declare a Trump Suit above or Pass."
                ' The flag is cleared first so that a True left over from an earlier bid cannot
                ' end the wait at once.
                PlayerHasBid = False
                ' The loop pumps window messages so the BidBox controls stay responsive, and it
                ' spins until something sets PlayerHasBid to True. Nothing here limits how long it
                ' waits.
                Do
                    Application.DoEvents()
                Loop Until PlayerHasBid = True
                ' The flag is cleared again so the next wait starts from False.
                PlayerHasBid = False
                ' Trumps is tested again here because only the human's choice could have set it
                ' during the wait. When West leads, the human is the last seat, so a pass drops
                ' through to the forced bid below.
                If Trumps <> Suits.NoSuit Then Exit Sub

            Case Players.North
                GetBidSuitsTrumps(Players.North)
                If Trumps <> Suits.NoSuit Then Exit Sub
                GetBidSuitsTrumps(Players.East)
                If Trumps <> Suits.NoSuit Then Exit Sub
                ' With North leading, the human bids third, between East and West.
                CheckSuitToBlock()
                BidBox.Visible = True
                BidBox.BringToFront()
                LblPInstruct.Text = My.Settings.PlayersName & " declare a Trump Suit above or Pass."
                PlayerHasBid = False
                Do
                    Application.DoEvents()
                Loop Until PlayerHasBid = True
                PlayerHasBid = False
                If Trumps <> Suits.NoSuit Then Exit Sub
                GetBidSuitsTrumps(Players.West)
                If Trumps <> Suits.NoSuit Then Exit Sub

            Case Players.East
                GetBidSuitsTrumps(Players.East)
                If Trumps <> Suits.NoSuit Then Exit Sub
                ' With East leading, the human bids second, and West and North follow.
                CheckSuitToBlock()
                BidBox.Visible = True
                BidBox.BringToFront()
                LblPInstruct.Text = My.Settings.PlayersName & " declare a Trump Suit above or Pass."
                PlayerHasBid = False
                Do
                    Application.DoEvents()
                Loop Until PlayerHasBid = True
                PlayerHasBid = False
                If Trumps <> Suits.NoSuit Then Exit Sub
                GetBidSuitsTrumps(Players.West)
                If Trumps <> Suits.NoSuit Then Exit Sub
                GetBidSuitsTrumps(Players.North)
                If Trumps <> Suits.NoSuit Then Exit Sub

            Case Players.South
                ' With South leading, the human bids first, before all three computer seats.
                CheckSuitToBlock()
                BidBox.Visible = True
                BidBox.BringToFront()
                LblPInstruct.Text = My.Settings.PlayersName & " declare a Trump Suit above or Pass."
                PlayerHasBid = False
                Do
                    Application.DoEvents()
                Loop Until PlayerHasBid = True
                PlayerHasBid = False
                If Trumps <> Suits.NoSuit Then Exit Sub
                GetBidSuitsTrumps(Players.West)
                If Trumps <> Suits.NoSuit Then Exit Sub
                GetBidSuitsTrumps(Players.North)
                If Trumps <> Suits.NoSuit Then Exit Sub
                GetBidSuitsTrumps(Players.East)
                If Trumps <> Suits.NoSuit Then Exit Sub

        End Select
        ' This is reached only after every seat in the round has passed, and the Dealer is then
        ' made to choose the trump. If PlayerLeading matched no case, no seat was asked, so Trumps
        ' keeps whatever value it had before this call.
        If Trumps = Suits.NoSuit Then MakeForcedBidTrumps(Dealer)

    End Sub

End Class
