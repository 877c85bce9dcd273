Module ModVarsSetUp

    ' The seats in deal order; SelectDealer stores its loop counter 1 to 4 straight into Dealer.
    Public Enum Players
        NoPlayer
        South = 1
        West = 2
        North = 3
        East = 4
    End Enum

    ' Each hand equals the matching Players value, since the two are compared and cast.
    Public Enum CardWhere
        NoWhere
        HandS = 1
        HandW = 2
        HandN = 3
        HandE = 4
        TheDeck
    End Enum

    Public Enum Suits
        NoSuit
        Diamonds
        Clubs
        Hearts
        Spades
    End Enum

    Public Enum Ranks
        Nine
        Ten
        Jack
        Queen
        King
        Ace
    End Enum

    ' The bowers rank above the ace.
    Public Enum CardValues
        Nine
        Ten
        Jack
        Queen
        King
        Ace
        LeftBower
        RightBower
    End Enum

    ' One card of the 24-card deck, as Table.Cards holds it.
    Public Structure PlayingCard
        Public Position As CardWhere
        Public TheSuit As Suits
        Public Rank As Ranks
        Public Value As CardValues
        Public CardPlayed As Boolean
        Public CardImage As Image
        Public DisplayName As String
    End Structure

    ''' <summary>
    ''' The short beep after each call in the bidding, heard only with the sound on.
    ''' </summary>
    Public Sub Beep()
        If My.Settings.SoundOn Then
            Microsoft.VisualBasic.Interaction.Beep()
        End If
    End Sub

End Module
