Public Class OptionsForm

    ''' <summary>
    ''' Saves the four names and the sound and animation choices to settings, copies the names onto
    ''' the table labels, then closes.
    ''' </summary>
    Private Sub OptionsOK_Click(sender As System.Object, e As System.EventArgs) Handles OptionsOK.Click

        My.Settings.PlayersName = PlayerNameTxtBox.Text      'Saving new player names into settings

        My.Settings.PartnerName = PartnerNameTxtBox.Text

        My.Settings.WestName = WestNameTxtBox.Text

        My.Settings.EastName = EastNameTxtBox.Text

        My.Settings.Save()

        Table.LblEName.Text = My.Settings.EastName

        Table.LblName.Text = My.Settings.PartnerName

        Table.lblWname.Text = My.Settings.WestName

        Table.LblSname.Text = My.Settings.PlayersName

        My.Settings.Save()

        ' Only the On button is read, so any state other than On checked saves as off.
        If RBSoundON.Checked = True Then          'Telling the program to keep the sound on or off based on user selction

            My.Settings.SoundOn = True
        Else
            My.Settings.SoundOn = False
        End If


        If RBAniOn.Checked = True Then           'Telling the program to keep the animation on or off based on user choice

            My.Settings.AnimOn = True
        Else
            My.Settings.AnimOn = False
        End If

        My.Settings.Save()

        Me.Close()           'Close the window


    End Sub

    Private Sub OptionsCancel_Click(sender As System.Object, e As System.EventArgs) Handles OptionsCancel.Click

        ' Rereads the stored settings; the text boxes never write to settings until OK.
        My.Settings.Reload()   'Discards unsaved changes and closes form

        Me.Close()

    End Sub

    Private Sub OptionsForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        PlayerNameTxtBox.Text = My.Settings.PlayersName      'Gets player names from settings
        PartnerNameTxtBox.Text = My.Settings.PartnerName
        WestNameTxtBox.Text = My.Settings.WestName
        EastNameTxtBox.Text = My.Settings.EastName

        If My.Settings.AnimOn = True Then                     'Gets card movement settings from settings file

            RBAniOn.Checked = True
        Else
            ' Unchecking On does not check Off, so both can show empty; OK still saves this as
            ' off.
            RBAniOn.Checked = False

        End If

        If My.Settings.SoundOn = True Then                     'Gets sound settings from settings file

            RBSoundON.Checked = True
        Else
            RBSoundON.Checked = False

        End If

    End Sub

    Private Sub TargetScoreTxt_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
