' Stand-in for the adb program that the app ships in its adb folder, and for the Android devices
' behind it. Each device is a folder under the devices folder (the ADB_DEVICES setting, by default
' "devices" beside this program), named by its serial and holding its state:
'   device.txt   state=device|unauthorized|offline, battery=<level>, screen=on|off, and
'                timelimit=<seconds>, screenrecord's default time limit (180 as on a device)
'   build.prop   the properties that getprop answers, one name=value a line
'   screen.png   what the screen shows
'   fs/          the device's files; /system/bin/screencap, /system/bin/screenrecord and
'                /system/xbin/su (holding the SU version) are there only where the device has them
' Every answer is computed from that state; screenrecord encodes with Debian's ffmpeg.
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.Runtime.InteropServices

Module Adb

    Private Const FrameRate As Integer = 10

    Private Sub Say(text As String)
        Console.Out.Write(text & vbCrLf)
    End Sub

    Private Function Fail(text As String, Optional code As Integer = 1) As Integer
        Console.Error.Write(text & vbCrLf)
        Return code
    End Function

    Private Function DevicesRoot() As String
        Dim root As String = Environment.GetEnvironmentVariable("ADB_DEVICES")
        If String.IsNullOrEmpty(root) Then root = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "devices")
        Return root
    End Function

    ''' <summary>A key=value file as a dictionary, names matched without regard to case.</summary>
    Private Function ReadPairs(file As String) As Dictionary(Of String, String)
        Dim pairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If IO.File.Exists(file) Then
            For Each line As String In IO.File.ReadAllLines(file)
                Dim at As Integer = line.IndexOf("="c)
                If at > 0 AndAlso Not line.TrimStart().StartsWith("#") Then pairs(line.Substring(0, at).Trim()) = line.Substring(at + 1).Trim()
            Next
        End If
        Return pairs
    End Function

    Private Class Device
        Public ReadOnly Folder As String
        Public ReadOnly State As Dictionary(Of String, String)

        Public Sub New(folder As String)
            Me.Folder = folder
            State = ReadPairs(Path.Combine(folder, "device.txt"))
        End Sub

        Public ReadOnly Property Serial As String
            Get
                Return Path.GetFileName(Folder)
            End Get
        End Property

        Public Function Value(key As String, fallback As String) As String
            Return If(State.ContainsKey(key), State(key), fallback)
        End Function

        Public Sub SetValue(key As String, text As String)
            State(key) = text
            Dim lines As New List(Of String)
            For Each pair As KeyValuePair(Of String, String) In State
                lines.Add(pair.Key & "=" & pair.Value)
            Next
            IO.File.WriteAllLines(Path.Combine(Folder, "device.txt"), lines)
        End Sub

        ''' <summary>Where a device path lies in the device's file tree; a relative path starts at /.</summary>
        Public Function Local(devicePath As String) As String
            Return Path.Combine(Path.Combine(Folder, "fs"), devicePath.Trim("/"c).Replace("/"c, Path.DirectorySeparatorChar))
        End Function

        Public Function Has(devicePath As String) As Boolean
            Return IO.File.Exists(Local(devicePath))
        End Function

        ''' <summary>The screen as the device shows it: black while it is off.</summary>
        Public Function Screen() As Bitmap
            Dim file As String = Path.Combine(Folder, "screen.png")
            Dim image As Bitmap
            If IO.File.Exists(file) Then
                Using stored As New Bitmap(file)
                    image = New Bitmap(stored)
                End Using
            Else
                image = New Bitmap(480, 800)
            End If
            If Value("screen", "on") <> "on" Then
                Using g As Graphics = Graphics.FromImage(image)
                    g.Clear(Color.Black)
                End Using
            End If
            Return image
        End Function
    End Class

    Private Function AllDevices() As List(Of Device)
        Dim found As New List(Of Device)
        If Directory.Exists(DevicesRoot()) Then
            Dim folders As String() = Directory.GetDirectories(DevicesRoot())
            Array.Sort(folders, StringComparer.Ordinal)
            For Each folder As String In folders
                found.Add(New Device(folder))
            Next
        End If
        Return found
    End Function

    Function Main(args As String()) As Integer
        Try
            Return Run(args)
        Catch ex As Exception
            Return Fail("adb: error: " & ex.Message)
        End Try
    End Function

    Private Function Run(args As String()) As Integer
        Dim serial As String = Nothing
        Dim i As Integer = 0
        ' Only -s in first place is read; another global option such as -d or -e becomes the
        ' command and is rejected as unknown, where real adb accepts it.
        If args.Length >= 2 AndAlso args(0) = "-s" Then
            serial = args(1)
            i = 2
        End If
        If i >= args.Length Then Return Fail("adb: usage: no command")
        Dim command As String = args(i)
        Dim rest As New List(Of String)(args)
        rest.RemoveRange(0, i + 1)

        If command = "devices" Then
            Say("List of devices attached")
            For Each d As Device In AllDevices()
                Say(d.Serial & vbTab & d.Value("state", "device"))
            Next
            Say("")
            Return 0
        End If
        If command <> "shell" AndAlso command <> "pull" AndAlso command <> "push" AndAlso command <> "install" Then
            Return Fail("adb: unknown command " & command)
        End If

        Dim devices As List(Of Device) = AllDevices()
        Dim device As Device
        If serial Is Nothing Then
            If devices.Count = 0 Then Return Fail("error: no devices/emulators found")
            If devices.Count > 1 Then Return Fail("error: more than one device/emulator")
            device = devices(0)
        Else
            device = devices.Find(Function(d) d.Serial = serial)
            If device Is Nothing Then Return Fail("error: device '" & serial & "' not found")
        End If
        Select Case device.Value("state", "device")
            Case "unauthorized"
                Return Fail("error: device unauthorized. Please check the confirmation dialog on your device.")
            Case "offline"
                Return Fail("error: device offline")
        End Select

        Select Case command
            Case "shell"
                Return Shell(device, rest)
            Case "pull"
                ' Both paths are required here, while real adb pull given only a remote path
                ' copies into the current directory.
                If rest.Count < 2 Then Return Fail("adb: usage: pull REMOTE LOCAL")
                Return Pull(device, rest(0), rest(1))
            Case "push"
                If rest.Count < 2 Then Return Fail("adb: usage: push LOCAL REMOTE")
                Return Push(device, rest(0), rest(1))
            Case Else
                If rest.Count < 1 Then Return Fail("adb: usage: install APK")
                ' The first word is always taken as the APK, so an option such as -r fails as a
                ' missing file, unlike real adb install, which takes options before the APK; the
                ' file is only copied under /data/app.
                If Not IO.File.Exists(rest(0)) Then Return Fail("adb: error: cannot stat '" & rest(0) & "': No such file or directory")
                Dim target As String = device.Local("/data/app/" & Path.GetFileName(rest(0)))
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                IO.File.Copy(rest(0), target, True)
                Say("Success")
                Return 0
        End Select
    End Function

    Private Function Shell(device As Device, words As List(Of String)) As Integer
        ' "shell a b c" and "shell 'a b c'" mean the same.
        Dim line As String = String.Join(" ", words.ToArray())
        ' Splitting on spaces gives no quoting, pipes or redirection, which a device's shell would
        ' interpret.
        Dim tokens As String() = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If tokens.Length = 0 Then Return Fail("adb: no interactive shell here")
        Dim program As String = tokens(0)
        Dim arg As Func(Of Integer, String) = Function(n) If(n < tokens.Length, tokens(n), "")

        Select Case program
            Case "getprop"
                Dim props As Dictionary(Of String, String) = ReadPairs(Path.Combine(device.Folder, "build.prop"))
                ' With no name this prints an empty line, whereas getprop on a device lists every
                ' property.
                Say(If(props.ContainsKey(arg(1)), props(arg(1)), ""))
                Return 0
            Case "date"
                Say(DateTime.UtcNow.ToString("ddd MMM dd HH:mm:ss 'GMT' yyyy", CultureInfo.InvariantCulture))
                Return 0
            Case "ls"
                Dim target As String = device.Local(arg(1))
                If Directory.Exists(target) Then
                    For Each entry As String In Directory.GetFileSystemEntries(target)
                        Say(Path.GetFileName(entry))
                    Next
                ElseIf IO.File.Exists(target) Then
                    Say(arg(1))
                Else
                    Say("ls: " & arg(1) & ": No such file or directory")
                    Return 1
                End If
                Return 0
            Case "mkdir"
                Dim target As String = device.Local(arg(1))
                If Directory.Exists(target) OrElse IO.File.Exists(target) Then
                    Say("mkdir: '" & arg(1) & "': File exists")
                    Return 1
                End If
                If Not Directory.Exists(Path.GetDirectoryName(target)) Then
                    Say("mkdir: '" & arg(1) & "': No such file or directory")
                    Return 1
                End If
                Directory.CreateDirectory(target)
                Return 0
            Case "rm"
                Dim target As String = device.Local(arg(1))
                If Not IO.File.Exists(target) Then
                    Say("rm: " & arg(1) & If(Directory.Exists(target), ": Is a directory", ": No such file or directory"))
                    Return 1
                End If
                IO.File.Delete(target)
                Return 0
            Case "dumpsys"
                If arg(1) = "battery" Then
                    Say("Current Battery Service state:")
                    ' These lines are fixed whatever the device holds; only the level comes from
                    ' device.txt.
                    Say("  AC powered: false")
                    Say("  USB powered: true")
                    Say("  status: 2")
                    Say("  health: 2")
                    Say("  present: true")
                    Say("  level: " & device.Value("battery", "100"))
                    Say("  scale: 100")
                ElseIf arg(1) = "power" Then
                    Say("POWER MANAGER (dumpsys power)")
                    Say("")
                    Say("Power Manager State:")
                    Say("  mIsPowered=true")
                    Say("  mStayOn=" & (device.Value("stayon", "") <> "").ToString().ToLower())
                    Say("  mScreenOn=" & (device.Value("screen", "on") = "on").ToString().ToLower())
                    Say("  mWakefulness=" & If(device.Value("screen", "on") = "on", "Awake", "Asleep"))
                Else
                    Say("Can't find service: " & arg(1))
                End If
                Return 0
            Case "su"
                If Not device.Has("/system/xbin/su") Then Return NotFound(program)
                ' Arguments are ignored and the file's text is printed; a real su runs the given
                ' command as root.
                Say(IO.File.ReadAllText(device.Local("/system/xbin/su")).Trim())
                Return 0
            Case "input"
                ' Only the power key has an effect; any other input command succeeds and changes
                ' nothing.
                If arg(1) = "keyevent" AndAlso arg(2) = "26" Then
                    device.SetValue("screen", If(device.Value("screen", "on") = "on", "off", "on"))
                End If
                Return 0
            Case "svc"
                If arg(1) = "power" AndAlso arg(2) = "stayon" Then device.SetValue("stayon", If(arg(3) = "false", "", arg(3)))
                Return 0
            Case "screencap"
                If Not device.Has("/system/bin/screencap") Then Return NotFound(program)
                ' The last word is always taken as the file, and PNG is always written; real
                ' screencap writes to stdout when no file is given and saves PNG only with -p or a
                ' .png name.
                Dim target As String = device.Local(tokens(tokens.Length - 1))
                If Not Directory.Exists(Path.GetDirectoryName(target)) Then
                    Say("Error opening file: " & tokens(tokens.Length - 1) & " (No such file or directory)")
                    Return 1
                End If
                Using image As Bitmap = device.Screen()
                    image.Save(target, ImageFormat.Png)
                End Using
                Return 0
            Case "screenrecord"
                If Not device.Has("/system/bin/screenrecord") Then Return NotFound(program)
                Return ScreenRecord(device, tokens)
            Case Else
                Return NotFound(program)
        End Select
    End Function

    Private Function NotFound(program As String) As Integer
        Say("/system/bin/sh: " & program & ": not found")
        Return 127
    End Function

    ''' <summary>
    ''' Records the screen into an MP4 at the device path, frame by frame through ffmpeg, until the
    ''' time limit (180 s unless given). When this program is killed, ffmpeg's input ends and it
    ''' completes the file all the same, as screenrecord does when its adb connection drops.
    ''' </summary>
    Private Function ScreenRecord(device As Device, tokens As String()) As Integer
        Dim limit As Integer = CInt(device.Value("timelimit", "180"))
        Dim size As String = Nothing
        Dim bitRate As Long = 4000000
        Dim i As Integer = 1
        While i < tokens.Length - 1
            Select Case tokens(i)
                Case "--time-limit" : limit = CInt(tokens(i + 1))
                Case "--size" : size = tokens(i + 1)
                Case "--bit-rate" : bitRate = CLng(tokens(i + 1))
                Case Else : Return Fail("screenrecord: unknown option " & tokens(i))
            End Select
            i += 2
        End While
        If i <> tokens.Length - 1 Then Return Fail("screenrecord: no output file given")
        Dim target As String = device.Local(tokens(i))
        If Not Directory.Exists(Path.GetDirectoryName(target)) Then Return Fail("Unable to open '" & tokens(i) & "': No such file or directory")

        Using screen As Bitmap = device.Screen()
            Dim width As Integer = screen.Width
            Dim height As Integer = screen.Height
            Dim scale As String = "scale=trunc(iw/2)*2:trunc(ih/2)*2"
            If size IsNot Nothing Then scale = "scale=" & size.ToLower().Replace("x", ":")
            ' The screen is read once, and this one frame is sent again and again, so changes made
            ' while recording never appear.
            Dim frame(width * height * 4 - 1) As Byte
            Dim data As BitmapData = screen.LockBits(New Rectangle(0, 0, width, height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Marshal.Copy(data.Scan0, frame, 0, frame.Length)
            screen.UnlockBits(data)

            Dim info As New ProcessStartInfo("ffmpeg", String.Format(CultureInfo.InvariantCulture,
                "-loglevel quiet -nostats -y -f rawvideo -pix_fmt bgra -s {0}x{1} -framerate {2} -i - -vf {3} -c:v libx264 -preset ultrafast -b:v {4} -pix_fmt yuv420p -f mp4 ""{5}""",
                width, height, FrameRate, scale, bitRate, target)) With {
                .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
            Using ffmpeg As Process = Process.Start(info)
                Dim input As Stream = ffmpeg.StandardInput.BaseStream
                Dim clock As Stopwatch = Stopwatch.StartNew()
                Dim frames As Integer = 0
                While clock.Elapsed.TotalSeconds < limit
                    input.Write(frame, 0, frame.Length)
                    input.Flush()
                    frames += 1
                    Dim wait As Integer = CInt(frames * 1000 / FrameRate - clock.ElapsedMilliseconds)
                    If wait > 0 Then Threading.Thread.Sleep(wait)
                End While
                input.Close()
                ffmpeg.WaitForExit()
                Return ffmpeg.ExitCode
            End Using
        End Using
    End Function

    ''' <summary>The framebuffer: the screen as one 480x800 frame of 32-bit pixels.</summary>
    Private Function FrameBuffer(device As Device) As Byte()
        ' Always 480x800, with the screen scaled to fit, where a device's framebuffer has its own
        ' size and format.
        Using screen As Bitmap = device.Screen(), frame As New Bitmap(480, 800, PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(frame)
                g.DrawImage(screen, 0, 0, 480, 800)
            End Using
            Dim bytes(480 * 800 * 4 - 1) As Byte
            Dim data As BitmapData = frame.LockBits(New Rectangle(0, 0, 480, 800), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Marshal.Copy(data.Scan0, bytes, 0, bytes.Length)
            frame.UnlockBits(data)
            Return bytes
        End Using
    End Function

    Private Function Pull(device As Device, remote As String, localPath As String) As Integer
        Dim bytes As Byte()
        If remote = "/dev/graphics/fb0" Then
            bytes = FrameBuffer(device)
        ElseIf IO.File.Exists(device.Local(remote)) Then
            bytes = IO.File.ReadAllBytes(device.Local(remote))
        Else
            Return Fail("adb: error: remote object '" & remote & "' does not exist")
        End If
        If Directory.Exists(localPath) Then localPath = Path.Combine(localPath, Path.GetFileName(remote))
        IO.File.WriteAllBytes(localPath, bytes)
        Say(remote & ": 1 file pulled. (" & bytes.Length & " bytes)")
        Return 0
    End Function

    Private Function Push(device As Device, localPath As String, remote As String) As Integer
        If Not IO.File.Exists(localPath) Then Return Fail("adb: error: cannot stat '" & localPath & "': No such file or directory")
        Dim target As String = device.Local(remote)
        If remote.EndsWith("/") OrElse Directory.Exists(target) Then target = Path.Combine(target, Path.GetFileName(localPath))
        If Not Directory.Exists(Path.GetDirectoryName(target)) Then Return Fail("adb: error: failed to copy '" & localPath & "' to '" & remote & "': No such file or directory")
        IO.File.Copy(localPath, target, True)
        Say(localPath & ": 1 file pushed.")
        Return 0
    End Function
End Module
