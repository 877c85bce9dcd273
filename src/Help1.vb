''' <summary>
''' Shows a help window that closes when its close button is clicked.
''' </summary>
Public Class Help1

    Private Sub CloseHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseHelp.Click
        Me.Close()
    End Sub

End Class
