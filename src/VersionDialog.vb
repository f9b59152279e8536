''' <summary>
''' Dialog whose only behaviour is closing itself when OK is clicked.
''' </summary>
Public Class VersionDialog

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

End Class
