<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test here shares MySettings.Default, and assembly-level parallelization is disabled, so no
''' two tests run at once.
''' </summary>
Public Class TableTests

    <Fact>
    Public Sub LoadWritesWelcomeAndLaysOut24FaceDownCards()
        Using Driver As New TableDriver()
            Assert.Contains("Welcome to a new session", Driver.Table.StatusArea.Text)
            ' The card boxes are read by field name through GetField, and only indexes 1 to 24 are
            ' checked.
            Dim Boxes As PictureBox() = CType(Driver.GetField("TheCards"), PictureBox())
            For i As Integer = 1 To 24
                ' Each box's Tag holds its own index, so box i must carry i.
                Assert.Equal(i, CInt(Boxes(i).Tag))
                Assert.Equal(CardWhere.TheDeck, Driver.Cards(i).Position)
                Assert.NotNull(Boxes(i).Image)
                Assert.NotNull(Driver.Cards(i).CardImage)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ViewStatisticsShowsBothCounters()
        ' The counters are set before the table is built, and the message must quote 3 for you and
        ' then 4 for them.
        Global.EuchreII.My.MySettings.Default.NGWYou = 3
        Global.EuchreII.My.MySettings.Default.NGWThem = 4
        Using Driver As New TableDriver()
            Driver.Table.ViewGamesOneAndLostToolStripMenuItem.PerformClick()
            Assert.Contains("you have won 3 against their team's games won 4", Assert.Single(Driver.Messages))
        End Using
    End Sub

    <Fact>
    Public Sub EraseStatisticsResetsBothOnYesOnly()
        Dim Settings As Global.EuchreII.My.MySettings = Global.EuchreII.My.MySettings.Default
        Settings.NGWYou = 3
        Settings.NGWThem = 4
        Using Driver As New TableDriver()
            ' No is the answer to any prompt, so the click must leave 3 and 4 unchanged.
            Driver.Answer = Function(Text) DialogResult.No
            Driver.Table.EraseGameStatisticsToolStripMenuItem.PerformClick()
            Assert.Equal(3, Settings.NGWYou)
            Assert.Equal(4, Settings.NGWThem)

            Driver.Answer = Function(Text) DialogResult.Yes
            Driver.Table.EraseGameStatisticsToolStripMenuItem.PerformClick()
            Assert.Equal(2, Driver.Messages.Count)
        End Using
        ' Reload rereads the stored settings, so the zeros show the erase was saved and not only
        ' changed in memory.
        Settings.Reload()
        Assert.Equal(0, Settings.NGWYou)
        Assert.Equal(0, Settings.NGWThem)
    End Sub

    <Fact>
    Public Sub LeavingAsksAndNoKeepsTheTableOpen()
        Using Driver As New TableDriver()
            Driver.Answer = Function(Text) DialogResult.No
            ' Both closing the form and the Exit item must ask; answering No each time keeps the
            ' form undisposed and visible.
            Driver.Table.Close()
            Driver.Table.ExitToolStripMenuItem.PerformClick()
            Assert.True(Driver.Messages.Count >= 2)
            Assert.All(Driver.Messages, Sub(Text) Assert.Contains("are you sure you want to leave the game?", Text))
            Assert.False(Driver.Table.IsDisposed)
            Assert.True(Driver.Table.Visible)
        End Using
    End Sub

End Class
