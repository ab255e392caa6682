''' <summary>
''' Shows the About dialog, which switches between a licence panel and a purchase promotion
''' depending on the global REGISTERED flag. About_Load chooses the layout. In the licence layout it
''' fills the email and key labels from the REGISTERED section of the ini settings. Link labels pass
''' fixed or displayed addresses to ini.ShellExecLaunchFile, with launch errors silently swallowed.
''' Many promotional controls route their clicks to buyNow, which opens a purchase page chosen by
''' LANGUAGE and then closes the dialog.
''' </summary>
Public Class About
    ''' <summary>
    ''' Selects the purchase page in buyNow: only the exact value "Francais" picks the French page,
    ''' and every other value picks the English one.
    ''' </summary>
    Dim LANGUAGE As String = ""
    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Any exception from launching is caught and discarded, so a failed launch leaves the
        ' dialog open with no message.
        Try
            ini.ShellExecLaunchFile("http://www.vendor.example", "", "")
        Catch firstex As Exception

        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
    End Sub

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The two branches are mirror images: registered users see the licence details and
        ' RegistrationBox, and everyone else sees only PanelPromo.
        If REGISTERED Then
            Label3.Visible = True
            Label5.Visible = True
            lblEmail.Visible = True
            lblLicense.Visible = True

            ' Both values come from the REGISTERED section of the ini settings, under the keys
            ' EMAIL and KEY.
            lblEmail.Text = ini.LireINI("REGISTERED", "EMAIL", "")
            lblLicense.Text = ini.LireINI("REGISTERED", "KEY", "")
            RegistrationBox.Visible = True
            PanelPromo.Visible = False
        Else
            PanelPromo.Visible = True
            RegistrationBox.Visible = False
            ' The title is set even though the box is hidden in this branch, so it only shows if
            ' other code makes the box visible.
            RegistrationBox.Text = "Upgrade to Premium Version"
        End If

    End Sub

    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub OK_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before Close lets a caller using ShowDialog receive OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            ini.ShellExecLaunchFile("http://www.ffmpeg.org", "", "")
        Catch firstex As Exception

        End Try
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            ' The target is whatever text the label currently displays, so changing that text
            ' changes the address opened.
            ini.ShellExecLaunchFile(LinkLabel5.Text, "", "")
        Catch firstex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Unlike the link handlers, this method has no Try block, so a launch exception propagates to
    ''' the click handler that called it. Both branches close the dialog after launching.
    ''' </summary>
    Private Sub buyNow()

        If LANGUAGE = "Francais" Then
            ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_FR", "", "")
            Me.Close()
        Else
            'anglais

            ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_EN", "", "")
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' This handler and the label and panel handlers below all route to buyNow, so any part of the
    ''' promotion opens the purchase page.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        buyNow()
    End Sub

    Private Sub GetPremiumlVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetPremiumlVersion.Click
        buyNow()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        buyNow()
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        buyNow()
    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        buyNow()
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        buyNow()
    End Sub

    Private Sub PanelPromo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelPromo.Click
        buyNow()
    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        buyNow()
    End Sub

    Private Sub CheckCombo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
