''' <summary>
''' Checks that the main window starts with English captions, status-bar links and a visible
''' Purchase window, and that settings first take defaults and then the values written to the config
''' ini. xUnit makes a new instance for every test, so the constructor calls NewEnvironment before
''' each test and Dispose calls CloseAll after it. Every body runs through OnUi, which queues it for
''' the main thread loop in TestRunner.Main and blocks until it ends, rethrowing any assertion
''' failure on the test thread.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Public Sub New()
        NewEnvironment()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' CloseAll goes through OnUi so that windows are closed on the same thread that opened
        ' them.
        OnUi(AddressOf CloseAll)
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithEnglishCaptionsStatusBarAndPurchase()
        OnUi(Sub()
            Dim form As screencast.main = StartMain()
            Assert.Equal("Android ScreenCast V1.0", form.Text)
            Assert.Equal("Android Devices:", form.Label1.Text)
            Assert.Equal("Find Devices", form.btnRefresh.Text)
            Assert.Equal("Buy Premium Version", form.purchasebtn.Caption)
            Assert.Equal("My Records", form.Outputdir.Caption)
            ' The arrays are compared element by element, so the order of the list items matters
            ' as well as their text.
            Assert.Equal({"Screenshots", "Videos"}, form.Outputdir.Strings.ToArray())
            Assert.Equal("Connect", form.errorPanelCtl.ButtonConnect.Text)
            Assert.Equal({"Help us to translate", "English"}, form.BarListItem3.Strings.ToArray())
            Assert.Equal("Language", form.BarListItem3.Caption)
            ' The status bar shows the links in the order the designer adds them.
            Dim links As New List(Of String)
            ' Only two levels are gathered: each child of the status bar and each child of those.
            For Each bar As Control In form.RibbonStatusBar1.Controls
                For Each link As Control In bar.Controls
                    links.Add(link.Text)
                Next
            Next
            ' The first link's text is empty and the separators carry "|" as text, so seven
            ' entries are expected.
            Assert.Equal({"", "www.symenex.com - 2015", "Buy Premium Version", "|", "Language", "|", "My Records"}, links.ToArray())
            ' Unregistered: the Purchase window is shown beside it; the first start is recorded.
            Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is screencast.Purchase AndAlso f.Visible)
            ' The stored value is compared as the string "True", not as a Boolean.
            Assert.Equal("True", ConfigValue("FIRSTVISIT", "VALUE"))
             End Sub)
    End Sub

    <Fact>
    Public Sub SettingsTakeDefaultsThenTheValuesWrittenToConfigIni()
        OnUi(Sub()
            ' This test writes nothing before the first read, so every field below must hold its
            ' default.
            screencast.ini.getDefaultIniPath()
            screencast.vars.retrieveVariables()
            Assert.Equal("screenshot", screencast.vars.DEFAULT_SCREENSHOT_NAME)
            Assert.Equal("screencast", screencast.vars.DEFAULT_SCREENCAST_NAME)
            Assert.Equal("3000", screencast.vars.DEFAULT_SCREENCAST_BITRATE)
            Assert.Equal("Original", screencast.vars.DEFAULT_SCREENCAST_SIZE)
            Assert.Equal("PNG", screencast.vars.DEFAULT_SCREENSHOT_FORMAT)
            Assert.Equal("No", screencast.vars.DEFAULT_SCREENSHOT_ROTATE)
            ' Invert color is a Boolean field, unlike the string settings above.
            Assert.False(screencast.vars.DEFAULT_SCREENSHOT_INVERTCOLOR)

            screencast.ini.EcrireINI("SCREENSHOT", "SCREENSHOTNAME", "shot")
            screencast.ini.EcrireINI("SCREENCAST", "SCREENCASTBITRATE", "5000")
            screencast.ini.EcrireINI("SCREENSHOT", "DEFAULTFORMAT", "JPG")
            ' The section and key are lower case here, yet the asserts expect the SCREENSHOT
            ' INVERTCOLOR setting to read True, so lookups must ignore case.
            screencast.ini.EcrireINI("screenshot", "invertcolor", "TRUE")
            screencast.ini.EcrireINI("SCREENSHOT", "ROTATE", "90")
            ' A second write to the same key replaces the first: "180" is expected, not "90".
            screencast.ini.EcrireINI("SCREENSHOT", "ROTATE", "180")
            ' The vars fields only change when retrieveVariables runs again.
            screencast.vars.retrieveVariables()
            Assert.Equal("shot", screencast.vars.DEFAULT_SCREENSHOT_NAME)
            Assert.Equal("5000", screencast.vars.DEFAULT_SCREENCAST_BITRATE)
            Assert.Equal("JPG", screencast.vars.DEFAULT_SCREENSHOT_FORMAT)
            Assert.Equal("180", screencast.vars.DEFAULT_SCREENSHOT_ROTATE)
            Assert.True(screencast.vars.DEFAULT_SCREENSHOT_INVERTCOLOR)

            ' A Nothing value deletes the key, a Nothing key the whole section.
            screencast.ini.SupprimeINI("SCREENSHOT", "ROTATE")
            ' A removed key reads back as an empty string, while other keys in the section stay.
            Assert.Equal("", ConfigValue("SCREENSHOT", "ROTATE"))
            Assert.Equal("JPG", ConfigValue("SCREENSHOT", "DEFAULTFORMAT"))
            screencast.ini.SupprimeINI("SCREENSHOT")
            Assert.Equal("", ConfigValue("SCREENSHOT", "DEFAULTFORMAT"))
            ' Once SCREENSHOT is gone, only OUTPUT and SCREENCAST remain, in that order; Cast
            ' turns the sections into strings so they can be compared with the array.
            Assert.Equal(New String() {"OUTPUT", "SCREENCAST"}, screencast.ini.SectionsINI().Cast(Of String)().ToArray())
             End Sub)
    End Sub
End Class
