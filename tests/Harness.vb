' Runs the program's own main form in the test process, on devices and a Config.ini that each
' test makes for itself in a folder of its own.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Harness

    Public Home As String

    ''' <summary>A fresh home (Config.ini, Screenshot and Videos folders) and devices folder.</summary>
    Public Sub NewEnvironment()
        Home = Path.Combine(Path.GetTempPath(), "screencast-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Home, ".config"))
        Directory.CreateDirectory(Path.Combine(Home, "devices"))
        Environment.SetEnvironmentVariable("HOME", Home)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Home, ".config"))
        Environment.SetEnvironmentVariable("ADB_DEVICES", Path.Combine(Home, "devices"))
        screencast.vars.mirroring = False
        screencast.vars.mISREGISTERED = False
    End Sub

    ''' <summary>Makes a stand-in device; props are name=value lines for getprop.</summary>
    Public Function AddDevice(serial As String, Optional state As String = "device", Optional sdk As String = "19", Optional screenOn As Boolean = True, Optional tools As String = "screencap screenrecord su", Optional screen As Bitmap = Nothing) As String
        Dim folder As String = Path.Combine(Home, "devices", serial)
        Directory.CreateDirectory(Path.Combine(folder, "fs", "sdcard"))
        Directory.CreateDirectory(Path.Combine(folder, "fs", "system", "bin"))
        Directory.CreateDirectory(Path.Combine(folder, "fs", "system", "xbin"))
        File.WriteAllLines(Path.Combine(folder, "device.txt"), {"state=" & state, "battery=42", "screen=" & If(screenOn, "on", "off")})
        File.WriteAllLines(Path.Combine(folder, "build.prop"), {"ro.product.model=Model " & serial, "ro.product.manufacturer=Maker", "ro.build.version.release=4.4", "ro.build.version.sdk=" & sdk, "dhcp.wlan0.ipaddress=10.0.0.2", "gsm.sim.operator.alpha=Op", "gsm.sim.operator.iso-country=fr"})
        For Each tool As String In tools.Split(" "c)
            If tool = "su" Then File.WriteAllText(Path.Combine(folder, "fs", "system", "xbin", "su"), "2.46:SUPERSU")
            If tool.StartsWith("screen") Then File.WriteAllText(Path.Combine(folder, "fs", "system", "bin", tool), tool)
        Next
        If screen Is Nothing Then
            screen = New Bitmap(40, 60)
            Using g As Graphics = Graphics.FromImage(screen)
                g.Clear(Color.FromArgb(255, 200, 30, 10))
                g.FillRectangle(Brushes.Blue, 0, 0, 20, 60)
            End Using
        End If
        screen.Save(Path.Combine(folder, "screen.png"), Imaging.ImageFormat.Png)
        Return folder
    End Function

    Public Sub PumpUntil(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If clock.Elapsed.TotalSeconds > seconds Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Starts the main form as the program does and waits for the first scan.</summary>
    Public Function StartMain() As screencast.main
        Dim form As New screencast.main()
        form.Show()
        PumpUntil(Function() form.ComboDevices.Items.Count > 0 OrElse form.TextBox1.Text.Length > 0)
        PumpUntil(Function() form.infoPanelCtl.Visible OrElse form.errorPanelCtl.Visible OrElse form.autorizePanelCtl.Visible)
        Return form
    End Function

    Public Sub CloseAll()
        For Each open As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            open.Close()
            open.Dispose()
        Next
        Application.DoEvents()
    End Sub

    Public Function ConfigValue(section As String, key As String) As String
        Return screencast.ini.LireINI(section, key, "")
    End Function
End Module
