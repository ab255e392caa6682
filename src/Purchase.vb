''' <summary>
''' Fills every caption from the langue string set when the form loads. PictureBox2, PictureBox3 and
''' BtnBuy share one action: each opens a PayPal payment page picked by LANGUAGE and then closes the
''' form. btnRegister checks the entered email and key with isRegistered. On success it writes both
''' to the REGISTERED section via EcrireINI, sets the shared REGISTERED flag, changes the caption of
''' main and disables the entry and purchase controls.
''' </summary>
Public Class Purchase

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Purchase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        RibbonControl1.ApplicationCaption = langue.LNG_PURCHASE_1
        lblUnlock.Text = langue.LNG_PURCHASE_2
        Label2.Text = langue.LNG_PURCHASE_3
        Label3.Text = langue.LNG_PURCHASE_4
        Label4.Text = langue.LNG_PURCHASE_5
        Label5.Text = langue.LNG_PURCHASE_6
        GroupBox1.Text = langue.LNG_PURCHASE_9
        lblEmail.Text = langue.LNG_PURCHASE_7
        lblKey.Text = langue.LNG_PURCHASE_8
        btnRegister.Text = langue.LNG_PURCHASE_9
        GroupBox2.Text = langue.LNG_PURCHASE_14
        BtnBuy.Text = langue.LNG_PURCHASE_11
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The comparison with "Francais" is exact and case-sensitive, so any other value,
        ' including an empty one, opens the English page. Each branch closes the form after
        ' launching the page.
        If LANGUAGE = "Francais" Then
            ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_FR", "", "")
            Me.Close()
        Else
            ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_EN", "", "")
            Me.Close()
        End If
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If LANGUAGE = "Francais" Then
            ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_FR", "", "")
            Me.Close()
        Else
            ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_EN", "", "")
            Me.Close()
        End If
    End Sub

    Private Sub BtnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuy.Click
        If LANGUAGE = "Francais" Then
            ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_FR", "", "")
            Me.Close()
        Else
            ini.ShellExecLaunchFile("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_EN", "", "")
            Me.Close()
        End If
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' Trim strips surrounding spaces, so pasted values with stray whitespace are checked and
        ' stored without them.
        Dim Email As String = txtEmail.Text.Trim
        Dim Key As String = txtKey.Text.Trim

        If isRegistered(Email, Key) Then
            ' MESSAGE SUCCESS

            EcrireINI("REGISTERED", "EMAIL", Email)
            ' These trimmed values are the ones that just passed isRegistered.
            EcrireINI("REGISTERED", "KEY", Key)

            btnRegister.Visible = False
            ' REGISTERED is shared state outside this form, and the caption of main is set through
            ' its default instance. Disabling the controls stops a second registration or a
            ' purchase from this open form.
            REGISTERED = True
            main.RibbonControl1.ApplicationCaption = "Android Screencast - Premium"
            txtEmail.Enabled = False
            txtKey.Enabled = False
            BtnBuy.Enabled = False
            PictureBox2.Enabled = False
            PictureBox3.Enabled = False

            ' On failure the controls stay enabled, so the user can correct the entries and retry.
            MessageBox.Show(langue.LNG_PURCHASE_12, "Android Screencast", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' MESSAGE INVALID
            MessageBox.Show(langue.LNG_PURCHASE_13, "Android Screencast", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
