''' <summary>
''' Acts as the start menu: each button hides this form while a modal dialog runs. Options brings
''' the menu back when its dialog closes, while a new game leaves it hidden; Exit ends the
''' application.
''' </summary>
Public Class EBTable

    Private Sub EBNewGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EBNewGame.Click
        Using EBNewGame As New Table
            ' The default Table instance is the one shown: OptionsForm writes the players' names onto it.
            Me.Hide()
            ' ShowDialog blocks until the game window closes, and nothing here calls Me.Show
            ' afterwards.
            Table.ShowDialog()
            Table.BringToFront()
        End Using
    End Sub

    Private Sub EBExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EBExit.Click
        Application.Exit()
    End Sub

    Private Sub EBOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EBOptions.Click
        Using EBOptions As New OptionsForm
            Me.Hide()
            EBOptions.ShowDialog()
            ' Reached only after the modal options dialog has closed, so the menu reappears once
            ' the settings are done.
            Me.Show()
        End Using
    End Sub

    Private Sub HelpBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn.Click
        Help1.ShowDialog()
    End Sub

    Private Sub EBTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
    End Sub

    Private Sub EBNewGame_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EBNewGame.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' AcceptButton may be unset, so Enter then does nothing rather than raising a null
            ' reference.
            If Not Me.AcceptButton Is Nothing Then
                Me.AcceptButton.PerformClick()
            End If
        End If
    End Sub

End Class
