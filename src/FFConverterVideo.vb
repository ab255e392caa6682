' Runs ffmpeg with a caller-supplied argument string and reports its progress. launchConversion
' starts DoConvert on a worker thread, which reads ffmpeg's stderr line by line. From progress
' lines it derives fps, the media time reached, an estimate of seconds left and a percentage of
' the span from mStartSeconds to mEndSeconds, raising conversionRunning when the time reached
' changes. DoMergeAudio runs another ffmpeg command on the calling thread without parsing
' progress, pumping window messages between lines. All paths share one Process object and report
' through conversionStarted and conversionStopped via Raise, which marshals to each handler's
' thread.
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Text
Imports System.Security.Cryptography
Public Class FFConverterVideo
   
    Public mWidth As Long
    Public mHeight As Long
    ''' <summary>
    ''' mEndSeconds minus mStartSeconds is the media length DoConvert measures progress against;
    ''' both must be set before launching.
    ''' </summary>
    Public mStartSeconds As Long
    Public mEndSeconds As Long
    Public mInFileName As String
    Public mOutFileName As String
    Public mStatusConverter As String
    ''' <summary>
    ''' pourcent, intFPS, intTIME and resteSeconds are updated before conversionRunning is raised,
    ''' so handlers read current values.
    ''' </summary>
    Public pourcent as Long = 0
    Public intFPS As Int32 = 0
    Public intTIME As Int32 = 0
    Public resteSeconds as Long = 0

    Private Enum DirectoryPathLength As Integer
        WindowsXP = &H100
    End Enum

    Private _workerThreadConversion As Thread

    Private Declare Auto Function GetShortPathName Lib "kernel32.dll" (ByVal strLongPath As String, ByVal objStringBuilder As System.Text.StringBuilder, ByVal intBufferSize As Integer) As Integer 
    Private Declare Auto Function GetLongPathName Lib "kernel32.dll" (ByVal strShortPath As String, ByVal objStringBuilder As System.Text.StringBuilder, ByVal intBufferSize As Integer) As Integer 
    
    ''' <summary>
    ''' Shared by DoConvert, DoMergeAudio and cancel; two runs must not overlap, since each
    ''' reconfigures and starts this same object.
    ''' </summary>
    Private process As New System.Diagnostics.Process
    Private isConverting As Boolean = False
    Private oldConversionDone As Long
    Private goConv as Boolean = False

    Public Event conversionStarted()
    Public Event conversionRunning()
    Public Event conversionStopped()
    Public finDeterminee as Boolean = False
    ''' <summary>
    ''' A 256-character builder filled by the kernel32 call; the API's return value is not checked.
    ''' </summary>
    Private Function GetShortPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim objStringBuilder As New StringBuilder(enumDirectoryPathLength)
        GetShortPathName(strPath, objStringBuilder, enumDirectoryPathLength)

        Return objStringBuilder.ToString
    End Function
    ''' <summary>
    ''' Killing the process ends its stderr stream, which lets the read loops in DoConvert and
    ''' DoMergeAudio finish.
    ''' </summary>
    public sub cancel()
        Try

            If Not process.HasExited Then
                process.Kill()
            Else
                finDeterminee = true
            End If

        Catch ex As Exception

        End Try
    end sub
    ''' <summary>
    ''' Used for ffmpeg time values in h:m:s form: "00:01:30" gives 0 + 60 + 30 = 90; there must be
    ''' exactly three usable colon-separated parts.
    ''' </summary>
    private function ReturnSeconds(strTime as string) As Integer
        Dim nombres As String() = strTime.Split(":")
        Dim val1 as string = nombres(0)
        Dim val2 as string = nombres(1)
        Dim val3 as string = nombres(2)

        Dim totalseconds as Integer = 0
        totalseconds = val1 * 60 * 60
        totalseconds += val2 * 60
        totalseconds += val3

        return totalseconds
    end function
    ''' <summary>
    ''' Invoke is synchronous, so a conversionRunning handler on the UI thread holds up stderr
    ''' reading until it returns.
    ''' </summary>
    Public Sub Raise(ByVal [event] As [Delegate], ByVal ParamArray data() As Object)
        If [event] Is Nothing Then Return

        For Each handler As [Delegate] In [event].GetInvocationList()
            Dim synch As ISynchronizeInvoke = CType(handler.Target, ISynchronizeInvoke)
            If synch.InvokeRequired Then
                synch.Invoke(handler, data)
            Else
                handler.DynamicInvoke(data)
            End If
        Next
    End Sub
    ''' <summary>
    ''' parameter is the complete ffmpeg argument string; Thread.Start hands it to DoConvert as its
    ''' single argument.
    ''' </summary>
    Public Sub launchConversion(parameter as String)

        Try
            finDeterminee = false
            goConv = false

            log += "*************************************************************" & vbNewLine
            log += "New Conversion Started at: " & Date.Now().ToString() & vbNewLine
            log += "*************************************************************" & vbNewLine

            ' unleash the thread
            _workerThreadConversion = New Thread(AddressOf DoConvert)
            _workerThreadConversion.Name = "ffmpeg conversion"
            _workerThreadConversion.Start(parameter)


        Catch ex As Exception

        Finally
        End Try
    End Sub
    Public Sub DoConvert(parameter as String)


        Try

            Dim progName As String = "ffmpeg"
            ' The caller's string goes to ffmpeg unchanged.
            Dim myargs As String = parameter
            log += myargs + vbNewLine

            process.StartInfo.UseShellExecute = False
            process.StartInfo.RedirectStandardOutput = True
            process.StartInfo.RedirectStandardError = True
            process.StartInfo.CreateNoWindow = True
            process.StartInfo.FileName = progName
            process.StartInfo.Arguments = myargs
            process.StartInfo.WorkingDirectory = Application.StartupPath()


            process.Start()
            goConv = True

            mStatusConverter = ""
            oldConversionDone = 0


            Raise(conversionStartedEvent)

            Dim duree As Date = Now
            intFPS = 0
            intTIME = 0
            resteSeconds = 0

            While not goConv
                Threading.Thread.Sleep(200)
            End While

            Dim newStatus As String = "start"

            Dim pass As Long = 0
            If Not (process Is Nothing) Then
                ' The loop stops only when the process has exited and ReadLine has returned
                ' Nothing, so no trailing output is missed.
                While (Not (process.HasExited())) Or Not (newStatus Is Nothing)
                    newStatus = process.StandardError().ReadLine()
                    log += newStatus + vbNewLine
                    ' handle the diffrent status

                    If Left(newStatus, 6) = "frame=" Or Left(newStatus, 5) = "size=" Then
                        Dim strFPS As String = rGetString(newStatus, "fps=", "q", 1, False)
                        strFPS = Trim(strFPS)
                        ' Val reads the leading number and ignores spaces, giving 0 when there is
                        ' none, so "25" becomes 25.
                        intFPS = Val(strFPS)

                        Dim strCurrentFrame As String = rGetString(newStatus, "frame=", "fps", 1, False)
                        strCurrentFrame = Trim(strCurrentFrame)

                        Dim intCurrentFrame As Integer = Val(strCurrentFrame)


                        ' The "." end marker keeps the time value short of its fractional seconds.
                        Dim strCurrentTime As String = rGetString(newStatus, "time=", ".", 1, False)


                        strCurrentTime = Trim(strCurrentTime)

                        ' A colon after the first character means h:m:s form, parsed by
                        ' ReturnSeconds; otherwise the value is taken as plain seconds.
                        If strCurrentTime.IndexOf(":") > 0 Then
                            intTIME = ReturnSeconds(strCurrentTime)
                        Else
                            intTIME = Val(strCurrentTime)

                        End If


                        ' Zero or a negative span leaves pourcent at 100 below.
                        Dim totalConversion As Int32 = mEndSeconds - mStartSeconds

                        Dim timeStart As Int32 = 0

                        Dim temp As Long = 0

                        ' Wall time elapsed since just after ffmpeg started, rounded to whole
                        ' seconds by the Long conversion.
                        Dim dateDiff As TimeSpan = Now.Subtract(duree)
                        temp = dateDiff.TotalSeconds

                        Dim tempsReste As Double = temp

                        ' Remaining time is elapsed seconds divided by media seconds done, times
                        ' media seconds left: 20 s elapsed, intTIME 40 and a span of 100 give 20 /
                        ' 40 * 60 = 30; past the span the result turns negative and is clamped to
                        ' 0.
                        If (intTIME - timeStart) > 0 Then
                            tempsReste /= (intTIME - timeStart)
                            tempsReste *= (totalConversion - (intTIME - timeStart))
                            resteSeconds = tempsReste
                            If resteSeconds < 0 Then
                                resteSeconds = 0
                            End If
                        Else
                            resteSeconds = 0
                        End If

                        ' oldConversionDone starts at 0 each run, so conversionRunning fires only
                        ' when the media time moves, not on every progress line, and not while it
                        ' is still 0.
                        If intTIME <> oldConversionDone Then
                            oldConversionDone = intTIME
                            pourcent = 100

                            If totalConversion > 0 Then
                                ' The division yields a Double, so 40 of 100 seconds gives 40; a
                                ' result above 100 is reset to 0.
                                pourcent = ((intTIME - timeStart) / totalConversion) * 100
                                If pourcent > 100 Then
                                    pourcent = 0
                                End If
                            End If
                            Raise(conversionRunningEvent)
                        Else

                        End If
                    End If

                    mStatusConverter = newStatus

                End While
                newStatus = ""
                ' lire toutes les lignes restantes 
                While Not (newStatus Is Nothing)
                    newStatus = process.StandardError().ReadLine()
                    log += newStatus + vbNewLine
                End While
                ' As in the first loop, the drain ends on Nothing, so after a normal run
                ' mStatusConverter is Nothing.
                mStatusConverter = newStatus

            Else
                mStatusConverter = "error"
            End If


            log += "Conversion finished at: " & Date.Now().ToString() & vbNewLine
            log += "*************************************************************" & vbNewLine + vbNewLine + vbNewLine
            Raise(conversionStoppedEvent)


        Catch ex As Exception

            ' The exception is discarded; listeners only see conversionStopped.
            Raise(conversionStoppedEvent)
        Finally
            isConverting = False
        End Try

    End Sub
    ''' <summary>
    ''' Runs ffmpeg with the given arguments on the calling thread and returns only after the
    ''' process exits and its stderr is drained; it raises conversionStarted and conversionStopped
    ''' but never conversionRunning.
    ''' </summary>
    Public Sub DoMergeAudio(parameter as String)


        Try

            Dim progName As String = "ffmpeg"
            Dim myargs As String = parameter
            log += myargs + vbNewLine

            process.StartInfo.UseShellExecute = False
            process.StartInfo.RedirectStandardOutput = True
            process.StartInfo.RedirectStandardError = True
            process.StartInfo.CreateNoWindow = True
            process.StartInfo.FileName = progName
            process.StartInfo.Arguments = myargs
            process.StartInfo.WorkingDirectory = Application.StartupPath()


            process.Start()
            goConv = True

            mStatusConverter = ""
            oldConversionDone = 0


            Raise(conversionStartedEvent)

            Dim duree As Date = Now
            intFPS = 0
            intTIME = 0
            resteSeconds = 0

            While not goConv
                Threading.Thread.Sleep(200)
            End While

            Dim newStatus As String = "start"

            Dim pass As Long = 0
            If Not (process Is Nothing) Then
                ' This loop ends on process exit alone; lines still buffered are picked up by the
                ' drain loop below.
                While (Not (process.HasExited()))
                    newStatus = process.StandardError().ReadLine()
                    log += newStatus + vbNewLine
                  ' Lets the calling thread process window messages, but only between lines, since
                  ' ReadLine blocks until ffmpeg writes one.
                  Application.DoEvents()
                    mStatusConverter = newStatus

                End While
                newStatus = ""
                ' lire toutes les lignes restantes 
                While Not (newStatus Is Nothing)
                    newStatus = process.StandardError().ReadLine()
                    log += newStatus + vbNewLine
                End While
                mStatusConverter = newStatus

            Else
                mStatusConverter = "error"
            End If


            log += "Cancat finished at: " & Date.Now().ToString() & vbNewLine
            log += "*************************************************************" & vbNewLine + vbNewLine + vbNewLine
            Raise(conversionStoppedEvent)


        Catch ex As Exception

            Raise(conversionStoppedEvent)
        Finally
            isConverting = False
        End Try

    End Sub
End Class
