' Runs the five tricks of a hand on the form, with South always the human seat and play passing
' South, West, North, East in turn from whichever seat leads. Each trick picks one of four fixed
' sequences from PlayerLeading and calls the computer-seat play routines in order. At South's turn
' it polls with Application.DoEvents until PlayerHasPlayed becomes True. After the fourth card it
' scores the trick, shows CmdNextTrick and polls again until ActionCompleted becomes True, so the
' form stays responsive while this method holds control. After the fifth trick the game scores are
' shown.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    Private Sub PlayHand()
        'This is where card tricks are played
        'IMPORTANT NOTE =  THE ORDER IN WHICH CARDS ARE PLAYED
        'IS NOT NECESSARILY THE ORDER THAT THE PLAYERS ARE ARRANGED -VITAL TO REMEMBER
        'IN THIS CODE SOUTH IS ALWAYS THE HUMAN PLAYER
        LblSname.Text = My.Settings.PlayersName
        ' The Short counter runs 1 to 5, and trick five is the only one that triggers the game
        ' scoring at the bottom of the loop.
        For TrickNumber As Short = 1 To 5
            ' PlayerLeading is read at the start of each trick and is not changed in this method;
            ' if it matches no seat, no cards are played for that trick but the loop still
            ' advances.
            If PlayerLeading = Players.South Then
                'GET USER TO CLICK ON A CARD
                'OTHER PLAYERS HAVE NOT YET PLAYED.
                PlayersTurn = True
                LblPInstruct.Text = My.Settings.PlayersName + " your turn to play a card. Please click on card to play."
                ' DoEvents lets the form's event handlers run during this wait; the loop ends only
                ' once PlayerHasPlayed is True, and PlayersTurn stays True the whole time.
                Do Until PlayerHasPlayed = True
                    Application.DoEvents()
                Loop
                ' Both flags are cleared before the next seat plays, so the next wait starts from
                ' False instead of passing straight through.
                PlayerHasPlayed = False
                PlayersTurn = False
                LblPInstruct.Text = My.Settings.PlayersName + " "
                LblSname.Text = My.Settings.PlayersName
                PauseIt()
                ' Each Playing field is set before its play call, so the seat for that position is
                ' already recorded when the routine runs.
                PlayingSecond = Players.West
                PlaySecondCard(Players.West)
                PauseIt()
                PlayingThird = Players.North
                PlayThirdCardNorth()
                PauseIt()
                PlayingFourth = Players.East
                PlayFourthCardEast()
                PauseIt()
                ' Scoring happens only after all four cards are down; the button then holds the
                ' next trick until ActionCompleted is True, and the flag is reset so the following
                ' trick waits again.
                GetTrickScores()
                CmdNextTrick.Visible = True
                CmdNextTrick.BringToFront()
                CmdNextTrick.Update()
                Do
                    Application.DoEvents()
                Loop Until ActionCompleted = True
                ActionCompleted = False
            ElseIf PlayerLeading = Players.West Then
                ' West leads: West, North and East play, then the human plays fourth.
                PlayFirstCard(Players.West)
                PlayingSecond = Players.North
                PlaySecondCard(Players.North)
                PlayingThird = Players.East
                PlayThirdCardEast()
                PlayingFourth = Players.South
                'GET USER TO CLICK ON A CARD
                PlayersTurn = True
                LblPInstruct.Text = My.Settings.PlayersName + " your turn to play a card. Please click on card to play."
                Do Until PlayerHasPlayed = True
                    Application.DoEvents()
                Loop
                PlayerHasPlayed = False
                PlayersTurn = False
                LblPInstruct.Text = My.Settings.PlayersName + " "
                LblSname.Text = My.Settings.PlayersName
                PauseIt()
                GetTrickScores()
                CmdNextTrick.Visible = True
                CmdNextTrick.BringToFront()
                CmdNextTrick.Update()
                Do
                    Application.DoEvents()
                Loop Until ActionCompleted = True
                ActionCompleted = False
            ElseIf PlayerLeading = Players.North Then
                ' North leads: the human plays third, between East and West.
                PlayFirstCard(Players.North)
                PlayingSecond = Players.East
                PlaySecondCard(Players.East)
                PlayingThird = Players.South
                'GET USER TO CLICK ON A CARD
                PlayersTurn = True
                LblPInstruct.Text = My.Settings.PlayersName + " your turn to play a card. Please click on card to play."
                Do Until PlayerHasPlayed = True
                    Application.DoEvents()
                Loop
                PlayerHasPlayed = False
                PlayersTurn = False
                LblPInstruct.Text = My.Settings.PlayersName + " "
                PauseIt()
                PlayingFourth = Players.West
                PlayFourthCardWest()
                GetTrickScores()
                CmdNextTrick.Visible = True
                CmdNextTrick.BringToFront()
                CmdNextTrick.Update()
                Do
                    Application.DoEvents()
                Loop Until ActionCompleted = True
                ActionCompleted = False
            ElseIf PlayerLeading = Players.East Then
                ' East leads: the human plays second, before West and North.
                PlayFirstCard(Players.East)
                PlayingSecond = Players.South
                PlayersTurn = True
                LblPInstruct.Text = My.Settings.PlayersName + " your turn to play a card. Please click on card to play."
                Do Until PlayerHasPlayed = True
                    Application.DoEvents()
                Loop
                PlayerHasPlayed = False
                PlayersTurn = False
                LblPInstruct.Text = My.Settings.PlayersName + " "
                PauseIt()
                PlayingThird = Players.West
                PlayThirdCardWest()
                PlayingFourth = Players.North
                PlayFourthCardNorth()
                GetTrickScores()
                CmdNextTrick.Visible = True
                CmdNextTrick.BringToFront()
                CmdNextTrick.Update()
                Do
                    Application.DoEvents()
                Loop Until ActionCompleted = True
                ActionCompleted = False
            End If
            ' Trick five is the last, so game totals and tricks are shown only after the final
            ' trick has been acknowledged with the button.
            If TrickNumber = 5 Then GetGameScoresShowTricks()
        Next TrickNumber
    End Sub

End Class
