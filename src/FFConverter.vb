' Runs ffmpeg once on a worker thread to turn sc_tmp.fb0 in ini.TempPath, read as one raw rgb32
' frame of 480x800, into sc_tmp.png in the same folder. launchConversion resets the flags, appends
' a header to log and starts DoConvert. DoConvert starts the process, raises conversionStarted,
' copies each stderr line into log and mStatusConverter, and then raises conversionStopped. Raise
' delivers these events on the thread of each handler's target when that is needed. The Process
' object lives in a field, so cancel can kill it from another thread while DoConvert reads its
' output.
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Text
Imports System.Security.Cryptography

Public Class FFConverter
    
    Public mWidth As Long
    Public mHeight As Long
    Public mStartSeconds As Long
    Public mEndSeconds As Long
    Public mInFileName As String
    Public mOutFileName As String
    Public mStatusConverter As String
    Public pourcent as Long = 0
    Public intFPS As Int32 = 0
    Public intTIME As Int32 = 0
    Public resteSeconds as Long = 0

    Private Enum DirectoryPathLength As Integer
        ''' <summary>
        ''' The value, 256, is both the StringBuilder capacity and the buffer size passed to the
        ''' API, so a short path must fit in 256 characters.
        ''' </summary>
        WindowsXP = &H100
    End Enum

    ''' <summary>
    ''' Replaced on each launchConversion call; the previous thread is not joined.
    ''' </summary>
    Private _workerThreadConversion As Thread

    ''' <summary>
    ''' Win32 declaration with Auto charset; the private three-argument call inside the wrapper
    ''' below resolves to this overload.
    ''' </summary>
    Private Declare Auto Function GetShortPathName Lib "kernel32.dll" (ByVal strLongPath As String, ByVal objStringBuilder As System.Text.StringBuilder, ByVal intBufferSize As Integer) As Integer 
    Private Declare Auto Function GetLongPathName Lib "kernel32.dll" (ByVal strShortPath As String, ByVal objStringBuilder As System.Text.StringBuilder, ByVal intBufferSize As Integer) As Integer 
    
    ''' <summary>
    ''' Created once and reused for each run; cancel and DoConvert use it from different threads.
    ''' </summary>
    Private process As New System.Diagnostics.Process
    Private isConverting As Boolean = False
    Private oldConversionDone As Long
    ''' <summary>
    ''' Cleared by launchConversion and set by DoConvert right after the process starts.
    ''' </summary>
    Private goConv as Boolean = False

    Public Event conversionStarted()
    Public Event conversionRunning()
    Public Event conversionStopped()
    ''' <summary>
    ''' Set by cancel when the process had already exited; launchConversion clears it again.
    ''' </summary>
    Public finDeterminee as Boolean = False
    ''' <summary>
    ''' Fills a builder of the requested capacity through the kernel32 overload and returns its
    ''' text; the API's return value is not checked, so a path that does not fit or cannot be
    ''' resolved yields whatever the builder holds.
    ''' </summary>
    Private Function GetShortPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim objStringBuilder As New StringBuilder(enumDirectoryPathLength)
        GetShortPathName(strPath, objStringBuilder, enumDirectoryPathLength)

        Return objStringBuilder.ToString
    End Function
    ''' <summary>
    ''' Kills ffmpeg if it is still running, otherwise records in finDeterminee that it had already
    ''' finished; any exception, for example HasExited failing because no process was started yet,
    ''' is swallowed.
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
    ''' Converts an "h:m:s" string to total seconds, turning each part into a number by implicit
    ''' string conversion, so "01:02:03" gives 3600 + 120 + 3 = 3723; fewer than three parts throws
    ''' an index error and a non-numeric part throws a conversion error.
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
    ''' Calls each delegate in the event's invocation list, synchronously on its target's thread
    ''' when that ISynchronizeInvoke (a form, for instance) needs marshalling, otherwise directly;
    ''' the cast means each handler must belong to an object implementing ISynchronizeInvoke.
    ''' </summary>
    Public Sub Raise(ByVal [event] As [Delegate], ByVal ParamArray data() As Object)
        ' The hidden event field is Nothing when no handler is attached, so raising then does
        ' nothing.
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
    ''' Returns as soon as the worker thread starts; the outcome arrives through the events raised
    ''' from DoConvert.
    ''' </summary>
    Public Sub launchConversion()

        Try
            finDeterminee = false
            goConv = false

            log += "*************************************************************" & vbNewLine
            log += "New Conversion Started at: " & Date.Now().ToString() & vbNewLine
            log += "*************************************************************" & vbNewLine

            ' unleash the thread
            _workerThreadConversion = New Thread(AddressOf DoConvert)
            _workerThreadConversion.Name = "ffmpeg conversion"
            _workerThreadConversion.Start()


        Catch ex As Exception

        Finally
        End Try
    End Sub
    Public Sub DoConvert()
        Try

            Dim progName As String = "ffmpeg"
            ' ini.TempPath is concatenated directly, so it must end with a path separator.
            Dim myargs As String = "-vcodec rawvideo -f rawvideo -pix_fmt rgb32 -s 480x800 -i " + ini.TempPath + "sc_tmp.fb0 -vframes 1 -f image2 -vcodec png " + ini.TempPath + "sc_tmp.png"
            log += myargs + vbNewLine

            ' Shell execution must be off for redirection; ffmpeg writes its messages to standard
            ' error, which is the stream read below.
            process.StartInfo.UseShellExecute = False
            process.StartInfo.RedirectStandardOutput = True
            process.StartInfo.RedirectStandardError = True
            process.StartInfo.CreateNoWindow = True
            process.StartInfo.FileName = progName
            process.StartInfo.Arguments = myargs
            process.StartInfo.WorkingDirectory = Application.StartupPath()


            ' Throws if ffmpeg cannot be started, and the Catch then still raises
            ' conversionStopped.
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
                ' ReadLine blocks until a line arrives or the stream ends; the loop stops only
                ' once the process has exited and ReadLine has returned Nothing, so output written
                ' just before exit is still read.
                While (Not (process.HasExited())) Or Not (newStatus Is Nothing)
                    newStatus = process.StandardError().ReadLine()
                    log += newStatus + vbNewLine
                    mStatusConverter = newStatus

                End While
                newStatus = ""
                ' lire toutes les lignes restantes 
                While Not (newStatus Is Nothing)
                    newStatus = process.StandardError().ReadLine()
                    log += newStatus + vbNewLine
                End While
                ' The loops end only on a Nothing line, so after a normal run mStatusConverter is
                ' Nothing.
                mStatusConverter = newStatus

            Else
                mStatusConverter = "error"
            End If


            log += "Conversion finished at: " & Date.Now().ToString() & vbNewLine
            log += "*************************************************************" & vbNewLine + vbNewLine + vbNewLine
            Raise(conversionStoppedEvent)


        Catch ex As Exception

            ' The exception is discarded; listeners only learn of the failure through
            ' conversionStopped.
            Raise(conversionStoppedEvent)
        Finally
            isConverting = False
            ' Releases the handle and clears the process-specific state of the shared Process
            ' object before a later run reuses it.
            process.Close()
        End Try

    End Sub
End Class
