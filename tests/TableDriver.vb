''' <summary>
''' Test helper: opens the real Table and, from a timer, does what a player at the table does while
''' the game's own wait loops pump messages: answers message boxes, clicks Carry On, bids and plays
''' South's cards. When StopWhen holds it ends the game's loops: it empties the card array and sets
''' every flag they wait on, so the next card lookup throws and unwinds the call that Run started.
''' </summary>
Friend NotInheritable Class TableDriver
    Implements IDisposable

    Private Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    Friend ReadOnly Table As Table
    Private WithEvents Ticker As New Timer With {.Interval = 20}
    ' A timer does not tick again while its own handler runs, so boxes get a timer of their own.
    Private WithEvents BoxTicker As New Timer With {.Interval = 20}
    Private Busy As Boolean

    ' South's choices; a test sets the ones its job needs.
    Friend PickUp As Boolean
    Friend Bids As New Queue(Of RadioButton)
    Friend Plays As New Queue(Of Integer)
    Friend Answer As Func(Of String, DialogResult) = Function(Text) DialogResult.OK
    Friend StopWhen As Func(Of Boolean) = Function() False

    ' What the table said and refused along the way.
    Friend ReadOnly Messages As New List(Of String)
    Friend ReadOnly Refusals As New List(Of String)
    Friend Stopped As Boolean
    ' A step that waits on South for longer than this is stopped, so that no test hangs.
    Private ReadOnly Started As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()

    ' With Modal the test shows the table itself, with ShowDialog as the start screen does.
    Friend Sub New(Optional ByVal Modal As Boolean = False)
        Global.EuchreII.My.MySettings.Default.Speed = 0
        Global.EuchreII.My.MySettings.Default.AnimOn = False
        Global.EuchreII.My.MySettings.Default.SoundOn = False
        Table = New Table()
        If Not Modal Then Table.Show()
        Ticker.Start()
        BoxTicker.Start()
    End Sub

    Friend Function GetField(ByVal Name As String) As Object
        Return GetType(Table).GetField(Name, Hidden).GetValue(Table)
    End Function

    Friend Sub SetField(ByVal Name As String, ByVal Value As Object)
        GetType(Table).GetField(Name, Hidden).SetValue(Table, Value)
    End Sub

    ''' <summary>Calls one of the table's private methods and gives back its result.</summary>
    Friend Function Invoke(ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Try
            Return GetType(Table).GetMethod(Name, Hidden Or Reflection.BindingFlags.Public).Invoke(Table, Args)
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Runs a game step: False when it returned by itself, True when StopWhen ended it and the
    ''' step went on to look up a card.
    ''' </summary>
    Friend Function Run(ByVal Name As String, ByVal ParamArray Args() As Object) As Boolean
        Try
            Invoke(Name, Args)
        Catch ex As NullReferenceException When Stopped
            Return True
        End Try
        Return False
    End Function

    ' The cards as the table holds them, or as they were when the driver stopped the game.
    Friend ReadOnly Property Cards As PlayingCard()
        Get
            Return If(Stopped, Snapshot, CType(GetField("Cards"), PlayingCard()))
        End Get
    End Property
    Private Snapshot As PlayingCard()

    ''' <summary>Index of the card with this short name, such as "JH" or "10S".</summary>
    Friend Shared Function Index(ByVal Name As String) As Integer
        Return "DCHS".IndexOf(Name.Substring(Name.Length - 1)) * 6 + Array.IndexOf({"9", "10", "J", "Q", "K", "A"}, Name.Substring(0, Name.Length - 1)) + 1
    End Function

    ''' <summary>Puts every card back in the deck, unplayed.</summary>
    Friend Sub ClearHands()
        Dim Deck As PlayingCard() = Cards
        For i As Integer = 1 To 24
            Deck(i).Position = CardWhere.TheDeck
            Deck(i).CardPlayed = False
        Next
    End Sub

    Friend Sub Hold(ByVal Seat As CardWhere, ByVal ParamArray Names() As String)
        Dim Deck As PlayingCard() = Cards
        For Each Name As String In Names
            Deck(Index(Name)).Position = Seat
        Next
    End Sub

    Friend Function Seat(ByVal Where As CardWhere) As List(Of Integer)
        Dim Held As New List(Of Integer)
        For i As Integer = 1 To 24
            If Cards(i).Position = Where Then Held.Add(i)
        Next
        Return Held
    End Function

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        If Busy Then Exit Sub
        Busy = True
        Try
            PlayerStep()
        Catch ex As Exception When Stopped
        Finally
            Busy = False
        End Try
    End Sub

    Private Sub BoxTicker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles BoxTicker.Tick
        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Box.GetType().Name = "MessageBoxForm" AndAlso Box.Visible AndAlso Box.DialogResult = DialogResult.None Then
                Dim Text As String = CStr(Box.GetType().GetField("msgbox_text", Hidden).GetValue(Box))
                Messages.Add(Text)
                Dim Reply As DialogResult = Answer(Text)
                If Not Stopped AndAlso StopWhen() Then Halt()
                Box.DialogResult = Reply
            End If
        Next
    End Sub

    Private Sub PlayerStep()
        If Stopped OrElse Not Table.Visible Then Exit Sub
        If StopWhen() OrElse Started.Elapsed.TotalSeconds > 60 Then
            Halt()
        ElseIf Table.CmdNextTrick.Visible Then
            Table.CmdNextTrick.PerformClick()
        ElseIf Table.BtnPassS.Visible Then
            If PickUp Then Table.BtnPickItUpS.PerformClick() Else Table.BtnPassS.PerformClick()
        ElseIf Table.BidBox.Visible Then
            Bids.Dequeue().Checked = True
            Table.BtnMakeBid.PerformClick()
        ElseIf CBool(GetField("PlayersTurn")) Then
            Dim Pick As Integer = If(Plays.Count > 0, Plays.Dequeue(), LegalCard())
            Invoke("card_Click", CType(GetField("TheCards"), PictureBox())(Pick), EventArgs.Empty)
            If Table.LblPInstruct.Text.Contains("must play") Then
                Refusals.Add(Table.LblPInstruct.Text)
                Table.LblPInstruct.Text = ""
            End If
        End If
    End Sub

    ' A card South may play: one of the suit led when it holds one, else its first card.
    Private Function LegalCard() As Integer
        Invoke("InitializeCards")
        Dim Hand As List(Of Integer) = Seat(CardWhere.HandS)
        Dim Led As Suits = CType(GetField("StartSuit"), Suits)
        Dim Following As Boolean = Not CBool(GetField("PlayerToExchange")) AndAlso CType(GetField("PlayerLeading"), Players) <> Players.South
        For Each i As Integer In Hand
            If Following AndAlso Cards(i).TheSuit = Led Then Return i
        Next
        Return Hand(0)
    End Function

    ' Ends the game's wait loops: every flag they wait on is set and the card array is gone.
    Private Sub Halt()
        Snapshot = CType(Cards.Clone(), PlayingCard())
        Stopped = True
        SetField("Cards", Nothing)
        SetField("PlayerHasBid", True)
        SetField("PlayerHasPlayed", True)
        SetField("ActionCompleted", True)
        Table.BidBox.Visible = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
        BoxTicker.Dispose()
        Table.Dispose()
    End Sub

End Class
