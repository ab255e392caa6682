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
        ' The program runs "mp4box" by its bare name: the stand-in lies in the tools folder.
        Dim tools As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tools")
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(tools) Then Environment.SetEnvironmentVariable("PATH", tools & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        ' A fresh Config.ini that sends screenshots and videos into this test's folders.
        File.Delete(screencast.ini.getDefaultIniPath())
        For Each folder As String In {"Screenshot", "Videos"}
            Directory.CreateDirectory(Path.Combine(Home, folder))
            screencast.ini.EcrireINI("OUTPUT", If(folder = "Videos", "DIR_VIDEO", "DIR_SCREENSHOT"), Path.Combine(Home, folder) & Path.DirectorySeparatorChar)
        Next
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

    ''' <summary>Waits for the preview shot that selecting a device takes, and the buttons it holds.</summary>
    Public Sub WaitReady(form As screencast.main)
        PumpUntil(Function() form.PictureBox2.Image IsNot Nothing AndAlso form.infoPanelCtl.btnTakeScreenShot.Enabled)
    End Sub

    ''' <summary>Runs action on the first visible form of that type, from inside its modal loop if need be.</summary>
    Public Sub WhenShown(typeName As String, action As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim shown As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = typeName AndAlso f.Visible)
                                   If shown Is Nothing Then Return
                                   timer.Dispose()
                                   action(shown)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Raises a bar item's event as the status bar does when it is clicked.</summary>
    Public Sub RaiseItemEvent(item As Object, eventName As String, args As EventArgs)
        Dim field As Reflection.FieldInfo = Nothing
        Dim type As Type = item.GetType()
        While field Is Nothing
            field = type.GetField(eventName & "Event", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            type = type.BaseType
        End While
        CType(field.GetValue(item), [Delegate]).DynamicInvoke(item, args)
    End Sub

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

''' <summary>
''' Answers the message boxes the program shows while it lives, in order, with the buttons named,
''' and keeps their texts. It looks for them from the main thread, between the messages it handles.
''' </summary>
Public Class MessageBoxAnswers
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly mAnswers As String()
    Private ReadOnly mSeen As New List(Of Form)
    Private ReadOnly mTimer As New Timer With {.Interval = 100}

    Public Sub New(ParamArray answers As String())
        mAnswers = answers
        AddHandler mTimer.Tick, AddressOf Poll
        mTimer.Start()
    End Sub

    Private Sub Poll(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If box.GetType().Name <> "MessageBoxForm" OrElse Not box.Visible OrElse mSeen.Contains(box) Then Continue For
            Dim text As Object = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
            Dim answer As String = mAnswers(Math.Min(mSeen.Count, mAnswers.Length - 1))
            For Each button As Button In box.Controls.OfType(Of Button)()
                If button.Text = answer Then
                    mSeen.Add(box)
                    Messages.Add(CStr(text))
                    box.BeginInvoke(New Action(AddressOf button.PerformClick))
                End If
            Next
        Next
    End Sub

    Public Function Count() As Integer
        Return Messages.Count
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
