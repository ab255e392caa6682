Imports System.Net

Public Class DialogTests
    Implements IDisposable

    Private ReadOnly mServerRoot As String
    Private ReadOnly mServer As ServerStub.StandInServer
    ''' <summary>
    ''' Field initializers run before the constructor body, so this keeps the proxy that was in use
    ''' before it is replaced; Dispose restores it.
    ''' </summary>
    Private ReadOnly mProxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub New()
        NewEnvironment()
        mServerRoot = Path.Combine(Home, "server")
        Directory.CreateDirectory(Path.Combine(mServerRoot, "update"))
        Directory.CreateDirectory(Path.Combine(mServerRoot, "dl"))
        ' No port is given, so the system picks a free one; Port reads it back after Start.
        mServer = New ServerStub.StandInServer(mServerRoot)
        mServer.Start()
        ' Every request that uses the default proxy now reaches the local server, whatever host it
        ' names.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & mServer.Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(AddressOf CloseAll)
        ' The process-wide proxy is put back only after the forms are closed; then the server
        ' stops.
        WebRequest.DefaultWebProxy = mProxy
        mServer.Stop()
    End Sub

    Private Sub WriteUpdate(version As String)
        ' The first line is the version. The rest is the description, written with LF; the update
        ' test expects it back with CRLF.
        File.WriteAllText(Path.Combine(mServerRoot, "update", "updateAndroidScreencast.txt"), version & vbLf & "Line one" & vbLf & "Line two" & vbLf)
    End Sub

    <Fact>
    Public Sub LanguageChoiceRelabelsTheWindowAndIsKept()
        OnUi(Sub()
            ' The file goes into the language folder next to the program, not into Home, so the
            ' Finally must delete it or later tests would see it.
            Dim file As String = Path.Combine(Application.StartupPath, "language", "Test.txt")
            ' Only keys 50 and 23 are changed, so the two relabelled buttons show clearly that
            ' Test.txt was loaded instead of English.
            IO.File.WriteAllText(file, IO.File.ReadAllText(Path.Combine(Application.StartupPath, "language", "English.txt")).Replace("50=Find Devices", "50=Chercher").Replace("23=Connect", "23=Connecter"))
            Try
                Dim form As screencast.main = StartMain()
                Dim index As Integer = form.BarListItem3.Strings.IndexOf("Test")
                ' Index 0 is the help entry used further down, so any language file sits above it.
                Assert.True(index > 0)
                RaiseItemEvent(form.BarListItem3, "ListItemClick", New DevExpress.XtraBars.ListItemClickEventArgs(index))
                Assert.Equal("Chercher", form.btnRefresh.Text)
                Assert.Equal("Connecter", form.errorPanelCtl.ButtonConnect.Text)
                ' The choice is stored in Config.ini, and the restart below reads it back from
                ' there.
                Assert.Equal("Test", ConfigValue("LANGUE", "VALUE"))
                CloseAll()

                form = StartMain()
                Assert.Equal("Chercher", form.btnRefresh.Text)
                ' The first entry shows how to help translating.
                Using answers As New MessageBoxAnswers("OK")
                    RaiseItemEvent(form.BarListItem3, "ListItemClick", New DevExpress.XtraBars.ListItemClickEventArgs(0))
                    Assert.Contains("translating", answers.Messages(0))
                End Using
            Finally
                IO.File.Delete(file)
            End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub PurchaseRegistrationIsRefusedByTheLicenceCheck()
        OnUi(Sub()
            StartMain()
            ' Single also checks that starting the form opened exactly one Purchase window.
            Dim purchase As screencast.Purchase = Application.OpenForms.OfType(Of screencast.Purchase)().Single()
            ' A filled pair and an empty pair must each produce the same single message, and the
            ' refusal comes back from the local licence answer "0".
            For Each key As String In {"KEY-1234", ""}
                purchase.txtEmail.Text = If(key = "", "", "me@example.org")
                purchase.txtKey.Text = key
                Using answers As New MessageBoxAnswers("OK")
                    purchase.btnRegister.PerformClick()
                    Assert.Equal({"This email and key are not valid."}, answers.Messages.ToArray())
                End Using
            Next
            ' Nothing of the refused attempts is kept: the flag stays off, the button stays
            ' visible, and no email is saved.
            Assert.False(screencast.vars.REGISTERED)
            Assert.True(purchase.btnRegister.Visible)
            Assert.Equal("", ConfigValue("REGISTERED", "EMAIL"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AnotherVersionOpensTheUpdateDialogAndTheSameDoesNot()
        OnUi(Sub()
            WriteUpdate("9.9.9")
            Dim description As String = Nothing
            ' The handler is registered before StartMain because the dialog appears while the form
            ' starts; WhenShown polls on a timer and so can act while the dialog is open.
            WhenShown("NewVersion", Sub(dialog)
                                        description = CType(dialog, screencast.NewVersion).TextBox1.Text
                                        CType(dialog, screencast.NewVersion).SimpleButton2.PerformClick()
                                    End Sub)
            Dim form As screencast.main = StartMain()
            ' Worked example: the served lines "Line one" and "Line two", separated by LF, reach
            ' the dialog as "Line one" CRLF "Line two" CRLF.
            Assert.Equal("Line one" & vbCrLf & "Line two" & vbCrLf, description)
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is screencast.NewVersion)
            CloseAll()

            ' The served version now equals the running one, so shown must stay False.
            WriteUpdate(Application.ProductVersion)
            Dim shown As Boolean = False
            WhenShown("NewVersion", Sub(dialog) shown = True)
            StartMain()
            Assert.False(shown)
             End Sub)
    End Sub

    <Fact>
    Public Sub DownloaderReportsSizeProgressAndEndOrFailure()
        OnUi(Sub()
            ' 100000 bytes (indices 0 to 99999) come from a fixed seed, so the content is the same
            ' on every run.
            Dim setup(99999) As Byte
            Call New Random(1).NextBytes(setup)
            File.WriteAllBytes(Path.Combine(mServerRoot, "dl", "setup.exe"), setup)
            Dim target As String = Path.Combine(Home, "setup.exe")
            Dim size, amount As Long
            Dim complete As Boolean = False
            Dim failure As Exception = Nothing
            Dim downloader As New screencast.fileDownloader()
            AddHandler downloader.FileDownloadSizeObtained, Sub(n) size = n
            AddHandler downloader.AmountDownloadedChanged, Sub(n) amount = n
            AddHandler downloader.FileDownloadComplete, Sub() complete = True
            AddHandler downloader.FileDownloadFailed, Sub(ex) failure = ex
            ' The host named in the URL is never contacted: the proxy set up in the constructor
            ' sends the request to the local server, which serves dl/setup.exe from mServerRoot.
            downloader.DownloadFileWithProgress("http://www.symenex.com/dl/setup.exe", target)
            PumpUntil(Function() complete OrElse failure IsNot Nothing)
            Assert.Null(failure)
            ' The size is the Content-Length of the reply, and the last reported amount equals it.
            Assert.Equal(100000L, size)
            Assert.Equal(100000L, amount)
            Assert.Equal(setup, File.ReadAllBytes(target))

            downloader.DownloadFileWithProgress("http://www.symenex.com/dl/missing.exe", target)
            ' complete is already True from the first download, so only the new failure is waited
            ' for; the 404 reply surfaces as a WebException.
            PumpUntil(Function() failure IsNot Nothing)
            Assert.IsType(Of WebException)(failure)

            Assert.Equal("0 B", screencast.fileDownloader.FormatFileSize(0))
            Assert.Equal("1023 B", screencast.fileDownloader.FormatFileSize(1023))
            Assert.Equal("1.50 KB", screencast.fileDownloader.FormatFileSize(1536))
            ' 5L makes the product a Long, since 5 x 1024^3 = 5368709120 would overflow an
            ' Integer. Worked example: 1536 / 1024 = 1.5 gives 1.50 KB, while 1023 still stays in
            ' bytes.
            Assert.Equal("5.00 GB", screencast.fileDownloader.FormatFileSize(5L * 1024 * 1024 * 1024))
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsThePromotionToAnUnregisteredUser()
        OnUi(Sub()
            Dim form As screencast.main = StartMain()
            Dim promo As Boolean = False
            WhenShown("About", Sub(dialog)
                                   Dim about As screencast.About = CType(dialog, screencast.About)
                                   ' NewEnvironment cleared the registration flag, so the
                                   ' promotion must be visible and the registration box hidden.
                                   promo = about.PanelPromo.Visible AndAlso Not about.RegistrationBox.Visible
                                   about.OK_Button.PerformClick()
                               End Sub)
            RaiseItemEvent(form.BarButtonItem14, "ItemClick", New DevExpress.XtraBars.ItemClickEventArgs(form.BarButtonItem14))
            Assert.True(promo)
             End Sub)
    End Sub

    <Fact>
    Public Sub RecordsWebsiteAboutAndBuyAreHandedToTheSystemsHandler()
        OnUi(Sub()
            ' The logging xdg-open goes first on PATH; it writes what it is given to opened.log.
            Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
            ' The change to PATH is process-wide, so the Finally restores it for the tests that
            ' follow.
            Environment.SetEnvironmentVariable("PATH", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "handler") & Path.PathSeparator & oldPath)
            Try
                Dim log As String = Path.Combine(Home, "opened.log")
                ' Each open appends one line to the log, so waiting for n lines waits for the nth
                ' open; the handler runs as its own process, hence the pumping.
                Dim opened As Func(Of Integer, Boolean) = Function(n) File.Exists(log) AndAlso File.ReadAllLines(log).Length = n
                Dim form As screencast.main = StartMain()
                ' Starting the form opens one address by itself, the first line of the log.
                PumpUntil(Function() opened(1))
                Dim purchase As screencast.Purchase = Application.OpenForms.OfType(Of screencast.Purchase)().Single()

                ' Items 0 and 1 open the screenshot and video folders exactly as NewEnvironment
                ' wrote them into Config.ini, trailing separator included.
                RaiseItemEvent(form.Outputdir, "ListItemClick", New DevExpress.XtraBars.ListItemClickEventArgs(0))
                PumpUntil(Function() opened(2))
                RaiseItemEvent(form.Outputdir, "ListItemClick", New DevExpress.XtraBars.ListItemClickEventArgs(1))
                PumpUntil(Function() opened(3))
                RaiseItemEvent(form.BarButtonItem7, "ItemClick", New DevExpress.XtraBars.ItemClickEventArgs(form.BarButtonItem7))
                PumpUntil(Function() opened(4))
                ' LinkLabel's OnLinkClicked is not public, so reflection calls it with the first
                ' link. The action then waits for the fifth log line and closes the box.
                WhenShown("About", Sub(dialog)
                                       Dim link As LinkLabel = CType(dialog, screencast.About).LinkLabel1
                                       GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                                       PumpUntil(Function() opened(5))
                                       dialog.Close()
                                   End Sub)
                RaiseItemEvent(form.BarButtonItem14, "ItemClick", New DevExpress.XtraBars.ItemClickEventArgs(form.BarButtonItem14))
                purchase.BtnBuy.PerformClick()
                PumpUntil(Function() opened(6))
                ' The buy button also hides the Purchase window.
                Assert.False(purchase.Visible)

                ' The expected order is: the startup address, the two output folders, the menu's
                ' site, the About link, and then the payment page.
                Assert.Equal({"http://www.symenex.com/setup.php?soft=AndroidScreencast",
                              Path.Combine(Home, "Screenshot") & Path.DirectorySeparatorChar,
                              Path.Combine(Home, "Videos") & Path.DirectorySeparatorChar,
                              "www.symenex.com",
                              "http://www.vendor.example",
                              "https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_EN"}, File.ReadAllLines(log))
            Finally
                Environment.SetEnvironmentVariable("PATH", oldPath)
            End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheNames()
        OnUi(Sub()
            Dim form As screencast.main = StartMain()
            ' The name is set on the shared variable only; closing the form is what writes it to
            ' Config.ini.
            screencast.vars.DEFAULT_SCREENSHOT_NAME = "holiday"
            form.Close()
            Assert.Equal("holiday", ConfigValue("SCREENSHOT", "SCREENSHOTNAME"))
            ' The video name was never changed, yet its default is written too.
            Assert.Equal("screencast", ConfigValue("SCREENCAST", "SCREENCASTNAME"))
            ' Closing the form also clears mirroring.
            Assert.False(screencast.vars.mirroring)
             End Sub)
    End Sub
End Class
