''' <summary>
''' Shows elapsed recording time: init restarts a stopwatch, a timer refreshes Label2 while it runs,
''' deinit stops it, and a picture click raises stopRecordAsked.
''' </summary>
Public Class castingPanel

    Event stopRecordAsked()

    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    Dim stpw As New Stopwatch

    Public Sub init()
        stpw.Reset()
        stpw.Start()
    End Sub

    Public Sub deinit()
        stpw.Stop()
    End Sub

    Private Sub ButtonConnect_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' After deinit the label keeps its last value.
        If stpw.IsRunning Then
            Dim ms As Long = stpw.Elapsed.TotalMilliseconds
            ' Milliseconds become seconds, so 65432 gives 65.432.
            Dim timeStr As String = timeToString(ms / 1000)
            Label2.Text = LNG_MAIN_20 + " " + timeStr
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        RaiseEvent stopRecordAsked()
    End Sub
End Class
