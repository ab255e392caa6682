''' <summary>
''' Raises connectAsked when the button is clicked, leaving connection to listeners.
''' </summary>
Public Class autorizePanel

    Event connectAsked()

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        RaiseEvent connectAsked()
    End Sub
End Class
