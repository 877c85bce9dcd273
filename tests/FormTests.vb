''' <summary>
''' Opens each of the program's secondary forms on its own, with no game loop running, and checks
''' what a user sees or changes there: the start screen's images and notice, the options form's OK
''' and Cancel paths, the help rules and the about box. The option tests share the
''' MySettings.Default instance, so values carry from test to test. The OK test reloads from storage
''' before it asserts, so only what OK saved counts. The Cancel test saves its own starting name
''' first.
''' </summary>
Public Class FormTests

    <Fact>
    Public Sub StartScreenLoadsItsResources()
        Using Start As New EBTable()
            Start.Show()
            ' Show runs the form's load, so every picture box and button must have its image by
            ' now.
            For Each Jack As PictureBox In {Start.JD, Start.PictureBox1, Start.PictureBox2, Start.PictureBox3}
                Assert.NotNull(Jack.Image)
            Next
            For Each Button As Button In {Start.EBNewGame, Start.EBOptions, Start.HelpBtn, Start.EBExit}
                Assert.NotNull(Button.Image)
            Next
            Assert.NotNull(Start.BackgroundImage)
            Assert.NotNull(Start.Icon)
            Assert.Contains("New Game", Start.LblStartNotice.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsOkSavesNamesAndChoicesAndLabelsTheTable()
        Dim Settings As Global.EuchreII.My.MySettings = Global.EuchreII.My.MySettings.Default
        ' Both flags start on, so choosing the Off buttons is a real change that the save must
        ' record.
        Settings.SoundOn = True
        Settings.AnimOn = True
        Using Options As New OptionsForm()
            Options.Show()
            Options.PlayerNameTxtBox.Text = "Ann"
            Options.PartnerNameTxtBox.Text = "Bob"
            Options.WestNameTxtBox.Text = "Cy"
            Options.EastNameTxtBox.Text = "Di"
            Options.RBSoundOff.Checked = True
            Options.RBAniOff.Checked = True
            Options.OptionsOK.PerformClick()
        End Using
        ' Reload replaces the in-memory values with the stored ones, so the asserts below pass
        ' only if OK saved.
        Settings.Reload()
        Assert.Equal({"Ann", "Bob", "Cy", "Di"}, {Settings.PlayersName, Settings.PartnerName, Settings.WestName, Settings.EastName})
        Assert.False(Settings.SoundOn)
        Assert.False(Settings.AnimOn)
        ' The project's default Table instance is the one whose labels are checked; reading it
        ' creates it if none exists yet.
        Dim Table As Table = Global.EuchreII.My.MyProject.Forms.Table
        Assert.Equal({"Ann", "Bob", "Cy", "Di"}, {Table.LblSname.Text, Table.LblName.Text, Table.lblWname.Text, Table.LblEName.Text})
    End Sub

    <Fact>
    Public Sub OptionsCancelLeavesTheSettings()
        Dim Settings As Global.EuchreII.My.MySettings = Global.EuchreII.My.MySettings.Default
        Settings.PlayersName = "Kept"
        Settings.Save()
        Using Options As New OptionsForm()
            Options.Show()
            Assert.Equal("Kept", Options.PlayerNameTxtBox.Text)
            Options.PlayerNameTxtBox.Text = "Changed"
            Options.OptionsCancel.PerformClick()
        End Using
        ' Cancel must not have written the typed name even into the in-memory settings.
        Assert.Equal("Kept", Settings.PlayersName)
    End Sub

    <Fact>
    Public Sub HelpShowsTheRules()
        Using Help As New Help1()
            Help.Show()
            For Each Rule As String In {"24 cards", "right bower", "left bower", "follow the suit led", "euchred", "10 points"}
                Assert.Contains(Rule, Help.RulesText.Text)
            Next
            Help.CloseHelp.PerformClick()
            Assert.False(Help.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyTitleAndVersion()
        Using About As New AboutBox1()
            About.Show()
            Assert.Equal("Simply Euchre", About.LabelProductName.Text)
            ' The expected text is built from the assembly's own version, so the test holds for
            ' whatever version it is built with.
            Assert.Equal("Version " & GetType(Table).Assembly.GetName().Version.ToString(), About.LabelVersion.Text)
            Assert.Contains("Copyright", About.LabelCopyright.Text)
            Assert.Contains("First team to 10", About.TextBoxDescription.Text)
        End Using
    End Sub

End Class
