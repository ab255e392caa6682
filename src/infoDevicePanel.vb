Public Class infoDevicePanel

    Event screenshotAsked()
    Event screenRecordAsked()

    Private Delegate Sub initDelegate()

    ''' <summary>
    ''' Shows the saved choices. main calls it from a pool thread, so the call is re-posted to the
    ''' UI thread first, after fillOptionInformation has filled ComboSize.
    ''' </summary>
    Public Sub init()
        If Me.InvokeRequired = True Then
            Me.Invoke(New initDelegate(AddressOf init))
        Else
            ComboSize.SelectedIndex = ComboSize.FindStringExact(vars.DEFAULT_SCREENCAST_SIZE)
            ComboAudio.Text = vars.DEFAULT_SCREENCAST_AUDIO
            CheckBox1.Checked = vars.mirroring
        End If
    End Sub

    Private Sub btnTakeScreenShot_Click(sender As Object, e As EventArgs) Handles btnTakeScreenShot.Click
        RaiseEvent screenshotAsked()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        RaiseEvent screenRecordAsked()
    End Sub

    ''' <summary>
    ''' DoGetScreenVideo reads the size from vars.DEFAULT_SCREENCAST_SIZE.
    ''' </summary>
    Private Sub ComboSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboSize.SelectedIndexChanged
        If ComboSize.SelectedIndex >= 0 Then vars.DEFAULT_SCREENCAST_SIZE = ComboSize.Text
    End Sub

    ''' <summary>
    ''' pictureTaker keeps taking shots while vars.mirroring is set.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        vars.mirroring = CheckBox1.Checked
    End Sub
End Class
