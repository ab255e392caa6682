' Stand-in for AndroidLib (RegawMOD.Android): the members the program calls, each done by running
' the adb program that the app ships in its adb folder and reading what it prints.
Namespace RegawMOD.Android

    ''' <summary>An adb command line, with the time it may take.</summary>
    Public Class AdbCommand
        Friend ReadOnly Arguments As String
        Friend Timeout As Integer = -1

        Friend Sub New(arguments As String)
            Me.Arguments = arguments
        End Sub

        Public Function WithTimeout(timeout As Integer) As AdbCommand
            Me.Timeout = timeout
            Return Me
        End Function
    End Class

    Public NotInheritable Class Adb
        Private Sub New()
        End Sub

        Friend Shared ReadOnly Property AdbPath As String
            Get
                Return Path.Combine(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "adb"), "adb.exe")
            End Get
        End Property

        Private Shared Function Quote(arg As Object) As String
            Dim s As String = Convert.ToString(arg)
            If s.Length = 0 OrElse s.IndexOf(" "c) >= 0 Then Return """" & s & """"
            Return s
        End Function

        Friend Shared Function Form(serial As String, command As String, args As Object()) As AdbCommand
            Dim line As String = If(serial Is Nothing, "", "-s " & Quote(serial) & " ") & command
            For Each arg As Object In args
                line &= " " & Quote(arg)
            Next
            Return New AdbCommand(line)
        End Function

        Public Shared Function FormAdbCommand(device As Device, command As String, ParamArray args As Object()) As AdbCommand
            Return Form(device.SerialNumber, command, args)
        End Function

        ''' <summary>Runs adb; stops it when the timeout passes. Answers its output and exit code.</summary>
        Friend Shared Function Run(command As AdbCommand, ByRef exitCode As Integer) As String
            Dim info As New ProcessStartInfo(AdbPath, command.Arguments) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
            Using p As Process = Process.Start(info)
                Dim output As Threading.Tasks.Task(Of String) = p.StandardOutput.ReadToEndAsync()
                Dim errors As Threading.Tasks.Task(Of String) = p.StandardError.ReadToEndAsync()
                If p.WaitForExit(command.Timeout) Then
                    exitCode = p.ExitCode
                Else
                    Try
                        p.Kill()
                    Catch ex As InvalidOperationException
                    End Try
                    exitCode = -1
                End If
                Return (output.Result & errors.Result).TrimEnd(ControlChars.Cr, ControlChars.Lf)
            End Using
        End Function

        Public Shared Function ExecuteAdbCommand(command As AdbCommand, Optional forceRegular As Boolean = False) As String
            Dim exitCode As Integer
            Return Run(command, exitCode)
        End Function

        Public Shared Function ExecuteAdbCommandReturnExitCode(command As AdbCommand) As Integer
            Dim exitCode As Integer
            Run(command, exitCode)
            Return exitCode
        End Function

        ' Output of a command on a device, or Nothing when adb fails.
        Friend Shared Function Query(serial As String, ParamArray args As Object()) As String
            Dim exitCode As Integer
            Dim output As String = Run(Form(serial, "shell", args).WithTimeout(10000), exitCode)
            Return If(exitCode = 0, output, Nothing)
        End Function
    End Class

    Public Class BuildProp
        Private ReadOnly mSerial As String

        Friend Sub New(serial As String)
            mSerial = serial
        End Sub

        Public Function GetProp(key As String) As String
            Return Adb.Query(mSerial, "getprop", key)
        End Function
    End Class

    Public Class BatteryInfo
        Private ReadOnly mSerial As String

        Friend Sub New(serial As String)
            mSerial = serial
        End Sub

        ''' <summary>The "level:" line of dumpsys battery; -1 when there is none.</summary>
        Public ReadOnly Property Level As Integer
            Get
                Dim output As String = Adb.Query(mSerial, "dumpsys", "battery")
                For Each line As String In If(output, "").Split(ControlChars.Lf)
                    If line.Trim().StartsWith("level:") Then Return CInt(line.Trim().Substring(6).Trim())
                Next
                Return -1
            End Get
        End Property
    End Class

    Public Class Su
        Private ReadOnly mSerial As String

        Friend Sub New(serial As String)
            mSerial = serial
        End Sub

        Public ReadOnly Property Version As String
            Get
                Return Adb.Query(mSerial, "su", "-v")
            End Get
        End Property
    End Class

    Public Class Device
        Public ReadOnly Property SerialNumber As String
        Public ReadOnly Property BuildProp As BuildProp
        Public ReadOnly Property Battery As BatteryInfo
        Public ReadOnly Property Su As Su

        Friend Sub New(serial As String)
            SerialNumber = serial
            BuildProp = New BuildProp(serial)
            Battery = New BatteryInfo(serial)
            Su = New Su(serial)
        End Sub

        ''' <summary>True when su answers on the device.</summary>
        Public ReadOnly Property HasRoot As Boolean
            Get
                Return Adb.Query(SerialNumber, "su", "-v") IsNot Nothing
            End Get
        End Property

        Public Function PushFile(localPath As String, remotePath As String, timeout As Integer) As Boolean
            Return Adb.ExecuteAdbCommandReturnExitCode(Adb.Form(SerialNumber, "push", {localPath, remotePath}).WithTimeout(timeout)) = 0
        End Function

        Public Function InstallApk(apkPath As String, timeout As Integer) As Boolean
            Return Adb.ExecuteAdbCommandReturnExitCode(Adb.Form(SerialNumber, "install", {apkPath}).WithTimeout(timeout)) = 0
        End Function
    End Class

    ''' <summary>The devices that "adb devices" lists, offline ones left out.</summary>
    Public NotInheritable Class AndroidController
        Implements IDisposable

        Private Shared mInstance As AndroidController
        Private ReadOnly mDevices As New List(Of String)

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Instance As AndroidController
            Get
                If mInstance Is Nothing Then mInstance = New AndroidController()
                Return mInstance
            End Get
        End Property

        Private Shared Function ListDevices() As List(Of String)
            Dim found As New List(Of String)
            Dim exitCode As Integer
            Dim output As String = Adb.Run(New AdbCommand("devices").WithTimeout(10000), exitCode)
            For Each line As String In output.Split(ControlChars.Lf)
                Dim parts As String() = line.Trim().Split(ControlChars.Tab)
                If parts.Length = 2 AndAlso parts(1) <> "offline" Then found.Add(parts(0))
            Next
            Return found
        End Function

        Public Sub UpdateDeviceList()
            Dim found As List(Of String) = ListDevices()
            SyncLock mDevices
                mDevices.Clear()
                mDevices.AddRange(found)
            End SyncLock
        End Sub

        Public ReadOnly Property HasConnectedDevices As Boolean
            Get
                Return mDevices.Count > 0
            End Get
        End Property

        Public ReadOnly Property ConnectedDevices As List(Of String)
            Get
                Return mDevices
            End Get
        End Property

        Public Function GetConnectedDevice(serial As String) As Device
            Return New Device(serial)
        End Function

        Public Function IsDeviceConnected(serial As String) As Boolean
            Return ListDevices().Contains(serial)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            mInstance = Nothing
        End Sub
    End Class
End Namespace
