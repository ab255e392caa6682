' Stand-in for mp4box (GPAC), which Debian does not ship: "mp4box -force-cat -add A -cat B ... OUT"
' joins the MP4 files A, B, ... into OUT, handing the work to ffmpeg's concat demuxer.
Module Mp4Box

    Function Main(args As String()) As Integer
        Dim inputs As New List(Of String)
        Dim output As String = Nothing
        Dim i As Integer = 0
        While i < args.Length
            Select Case args(i)
                Case "-force-cat"
                    i += 1
                Case "-add", "-cat"
                    If i + 1 >= args.Length Then Exit While
                    inputs.Add(args(i + 1))
                    i += 2
                Case Else
                    ' Every argument other than these three options is taken as the output, and
                    ' the last one wins, so GPAC options such as -new or -fps are not understood
                    ' here.
                    output = args(i)
                    i += 1
            End Select
        End While
        If inputs.Count = 0 OrElse output Is Nothing Then
            Console.Error.WriteLine("usage: mp4box -force-cat -add FILE [-cat FILE]... OUTPUT")
            Return 1
        End If
        For Each input As String In inputs
            If Not File.Exists(input) Then
                Console.Error.WriteLine("mp4box: cannot open " & input)
                Return 1
            End If
        Next

        Dim list As String = Path.GetTempFileName()
        Try
            Dim lines As New List(Of String)
            For Each input As String In inputs
                lines.Add("file '" & Path.GetFullPath(input).Replace("'", "'\''") & "'")
            Next
            File.WriteAllLines(list, lines)
            Dim info As New ProcessStartInfo("ffmpeg", "-loglevel error -y -f concat -safe 0 -i """ & list & """ -c copy -f mp4 """ & output & """") With {.UseShellExecute = False}
            Using ffmpeg As Process = Process.Start(info)
                ffmpeg.WaitForExit()
                Return ffmpeg.ExitCode
            End Using
        Finally
            File.Delete(list)
        End Try
    End Function
End Module
