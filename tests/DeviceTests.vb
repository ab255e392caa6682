''' <summary>
''' Checks device discovery and the panels the main form shows for what it finds. Each test lays out
''' devices under the home folder with AddDevice, starts the form, and reads its list, labels,
''' panels and alive-check timer. While the form runs, a device's device.txt is rewritten to make it
''' authorized or offline, and the test pumps until the form reacts. A fresh home and Config.ini
''' come from the constructor for each test, and Dispose closes the forms.
''' </summary>
Public Class DeviceTests
    Implements IDisposable

    Public Sub New()
        NewEnvironment()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(AddressOf CloseAll)
    End Sub

    <Fact>
    Public Sub ScanListsEachDeviceSelectsTheFirstAndShowsItsDetails()
        OnUi(Sub()
            AddDevice("AAA111")
            AddDevice("BBB222", tools:="screencap")
            Dim form As screencast.main = StartMain()
            ' There is one entry per device, built from the model and release in build.prop plus
            ' the serial.
            Assert.Equal({"Model AAA111 Android:4.4 Serial:AAA111", "Model BBB222 Android:4.4 Serial:BBB222"}, form.ComboDevices.Items.Cast(Of String)().ToArray())
            Assert.Equal(0, form.ComboDevices.SelectedIndex)
            Assert.True(form.infoPanelCtl.Visible)
            ' The model label joins manufacturer and model in capitals. The battery value 42 comes
            ' from device.txt, and the SuperUser text is the content of the su file AddDevice
            ' writes.
            Assert.Equal("MAKER MODEL AAA111", form.LabelModel.Text)
            Assert.Equal("Android V4.4", form.LabelAndroid.Text)
            Assert.Equal("42%", form.LabelBat.Text)
            Assert.Equal("SuperUser: 2.46:SUPERSU", form.infoPanelCtl.labelinfo.Text)
            ' SDK 19 from build.prop is named through the table that
            ' VersionNamesAtTheEdgesOfTheTable checks.
            Assert.Equal("SDK CodeNumber:19 - KitKat", form.infoPanelCtl.labelSDKVersion.Text)
            Assert.Equal("10.0.0.2", form.infoPanelCtl.LabelLAN.Text)
            Assert.Equal("Operator: Op", form.infoPanelCtl.LabelOperator.Text)
            Assert.Equal("Country: fr", form.infoPanelCtl.LabelCountry.Text)
            Assert.Matches("\d\d:\d\d:\d\d", form.LabelDate.Text)
            ' The preview screenshot is drawn in the phone frame.
            PumpUntil(Function() form.PictureBox2.Image IsNot Nothing)

            form.ComboDevices.SelectedIndex = 1
            ' The labels change only after pumping, so the test waits for them. BBB222 has no su
            ' file, so it reads as not rooted.
            PumpUntil(Function() form.LabelModel.Text = "MAKER MODEL BBB222")
            Assert.Equal("SuperUser: Device not Rooted", form.infoPanelCtl.labelinfo.Text)
            Assert.Equal("BBB222", screencast.vars.currentSerialSelected)
             End Sub)
    End Sub

    <Fact>
    Public Sub NoDeviceShowsTheErrorPanel()
        OnUi(Sub()
            Dim form As screencast.main = StartMain()
            Assert.True(form.errorPanelCtl.Visible)
            Assert.False(form.infoPanelCtl.Visible)
            Assert.Equal("Error - No Devices Connected", form.TextBox1.Text)
            ' With no device the list stays empty; no placeholder entry is added.
            Assert.Empty(form.ComboDevices.Items)

            ' Its Connect button rescans and finds a device plugged in since.
            AddDevice("CCC333")
            ' The device folder was created after the form started, so only the rescan this click
            ' triggers can find it.
            form.errorPanelCtl.ButtonConnect.PerformClick()
            PumpUntil(Function() form.infoPanelCtl.Visible)
            Assert.Equal("MAKER MODEL CCC333", form.LabelModel.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub UnauthorizedDeviceShowsTheAuthorizePanelUntilAllowed()
        OnUi(Sub()
            Dim folder As String = AddDevice("DDD444", state:="unauthorized")
            Dim form As screencast.main = StartMain()
            Assert.True(form.autorizePanelCtl.Visible)
            Assert.False(form.infoPanelCtl.Visible)
            ' The alive-check timer stays off while the device is unauthorized.
            Assert.False(form.TimerCheckAlive.Enabled)

            ' The file is rewritten with a different battery value, 7, so the label shows that a
            ' fresh read took place.
            File.WriteAllText(Path.Combine(folder, "device.txt"), "state=device" & vbLf & "battery=7")
            form.autorizePanelCtl.SimpleButton2.PerformClick()
            ' This is asserted without pumping: the click has already rescanned by the time it
            ' returns.
            Assert.True(form.infoPanelCtl.Visible)
            Assert.Equal("7%", form.LabelBat.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub WatchSelectsTheNextDeviceAndShowsTheErrorPanelWhenTheLastIsGone()
        OnUi(Sub()
            Dim first As String = AddDevice("EEE555")
            Dim second As String = AddDevice("FFF666")
            Dim form As screencast.main = StartMain()
            ' The alive-check timer is running once a device is shown; the offline detection below
            ' relies on it.
            Assert.True(form.TimerCheckAlive.Enabled)
            WaitReady(form)

            ' Any message box would be answered OK so it could not block the run; the final assert
            ' shows that none appeared.
            Using answers As New MessageBoxAnswers("OK")
                File.WriteAllText(Path.Combine(first, "device.txt"), "state=offline")
                ' The limit is 15 s instead of PumpUntil's default 30. The timer must be enabled
                ' again once the next device has been selected.
                PumpUntil(Function() screencast.vars.currentSerialSelected = "FFF666" AndAlso form.TimerCheckAlive.Enabled, 15)
                Assert.Equal("MAKER MODEL FFF666", form.LabelModel.Text)
                WaitReady(form)

                File.WriteAllText(Path.Combine(second, "device.txt"), "state=offline")
                PumpUntil(Function() form.errorPanelCtl.Visible, 15)
                Assert.Equal("Error - No Devices Connected", form.TextBox1.Text)
                Assert.Empty(answers.Messages)
            End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub VersionNamesAtTheEdgesOfTheTable()
        OnUi(Sub()
            ' At the edges: 0 and 22 fall outside the table and give Unknown, 2 gives an empty
            ' string, 3 is the first named entry, and 20 and 21 still have names.
            Assert.Equal("Unknown", screencast.androidversion.returnVersionName(0))
            Assert.Equal("", screencast.androidversion.returnVersionName(2))
            Assert.Equal("Cupcake", screencast.androidversion.returnVersionName(3))
            Assert.Equal("KitKat", screencast.androidversion.returnVersionName(20))
            Assert.Equal("Lollipop", screencast.androidversion.returnVersionName(21))
            Assert.Equal("Unknown", screencast.androidversion.returnVersionName(22))
             End Sub)
    End Sub
End Class
