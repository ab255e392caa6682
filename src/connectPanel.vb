Public Class connectPanel

    Event connectAsked()

    ''' <summary>
    ''' Only raises connectAsked; main rescans or reselects.
    ''' </summary>
    Private Sub ButtonConnect_Click(sender As Object, e As EventArgs) Handles ButtonConnect.Click
        RaiseEvent connectAsked()
    End Sub
End Class
