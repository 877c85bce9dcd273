''' <summary>
''' Fills an about window when it loads, putting the application's title in both the caption and the
''' product label, and closes the window when OK is clicked.
''' </summary>
Public NotInheritable Class AboutBox1

    ' The title, version, copyright and description are the assembly's own attributes.
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        Me.LabelProductName.Text = My.Application.Info.Title
        ' The label shows the version number after the word Version.
        Me.LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
