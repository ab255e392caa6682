''' <summary>
''' Runs adb shell commands on a connected device through RegawMOD.Android to test for, create and
''' remove paths on its storage. Each call forms an AdbCommand, gives it a 5000 ms timeout and runs
''' it. A path counts as present unless the ls output contains "no such", matched without regard to
''' case. createADBDirectoryStructure builds the two-level folder and records it in mDistantPath.
''' </summary>
Module adbModule

    Public Function testADBFileExists(ByVal indevice As RegawMOD.Android.Device, ByVal inFile As String) As Boolean

        Dim adbComm As RegawMOD.Android.AdbCommand = RegawMOD.Android.Adb.FormAdbCommand(indevice, "shell", "ls", inFile)
        Dim ls As String = RegawMOD.Android.Adb.ExecuteAdbCommand(adbComm.WithTimeout(5000), False)

        ' Any other output counts as the path existing, including an empty one or an unrelated
        ' error message.
        If ls.ToLower.Contains("no such") Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The parent /sdcard/Symenex/ is checked and created before AndroidScreencast/ because a plain
    ''' mkdir does not create missing parents. mDistantPath is set whatever the mkdir output was.
    ''' </summary>
    Public Sub createADBDirectoryStructure(ByVal inDevice As RegawMOD.Android.Device)

        Dim adbComm As RegawMOD.Android.AdbCommand = RegawMOD.Android.Adb.FormAdbCommand(inDevice, "shell", "ls", "/sdcard/Symenex/")
        Dim ls As String = RegawMOD.Android.Adb.ExecuteAdbCommand(adbComm.WithTimeout(5000), False)

        If ls.ToLower.Contains("no such") Then
            'create the directory
            adbComm = RegawMOD.Android.Adb.FormAdbCommand(inDevice, "shell", "mkdir", "/sdcard/Symenex/")
            ls = RegawMOD.Android.Adb.ExecuteAdbCommand(adbComm.WithTimeout(5000), False)
        End If

        ' ls is reused here, so the output of the first mkdir is never examined.
        adbComm = RegawMOD.Android.Adb.FormAdbCommand(inDevice, "shell", "ls", "/sdcard/Symenex/AndroidScreencast/")
        ls = RegawMOD.Android.Adb.ExecuteAdbCommand(adbComm.WithTimeout(5000), False)

        If ls.ToLower.Contains("no such") Then
            'create the directory
            adbComm = RegawMOD.Android.Adb.FormAdbCommand(inDevice, "shell", "mkdir", "/sdcard/Symenex/AndroidScreencast/")
            ls = RegawMOD.Android.Adb.ExecuteAdbCommand(adbComm.WithTimeout(5000), False)
        End If
        mDistantPath = "/sdcard/Symenex/AndroidScreencast/"

    End Sub

    Public Sub removeFileADB(ByVal indevice As RegawMOD.Android.Device, ByVal inFile As String)
        Dim adbComm As RegawMOD.Android.AdbCommand = RegawMOD.Android.Adb.FormAdbCommand(indevice, "shell", "rm", inFile)
        ' The rm output is discarded, so a failed removal is not reported.
        RegawMOD.Android.Adb.ExecuteAdbCommand(adbComm.WithTimeout(5000), False)

    End Sub


End Module
