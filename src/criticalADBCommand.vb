' Drives adb, mp4box and ffmpeg as child processes to capture an Android device's screen as a
' video or a screenshot, working through files in TempPath. For video, a loop runs screenrecord in
' numbered segments until stopped. Each kept segment is then pulled, the segments are joined, and
' a wav from audioRecorder is optionally muxed in, with progress reported through videoRunning and
' completion through videoDone. For screenshots, screencap output is pulled, or the raw
' framebuffer when no PNG arrives, and sc_tmp.png is then recoloured, rotated and reformatted in
' place before ShotDone. setSerial and setInvertColors must be called before either capture, and
' the shared process field means a stop call acts on whichever adb command it last ran.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Collections.ObjectModel
Imports System.Threading
Imports System.Threading.Thread
Imports RegawMOD.Android
Public Class criticalADBCommand

#Region "vars"
    ''' <summary>
    ''' Reused for every adb call of the recording and screenshot steps: each step rewrites
    ''' StartInfo and starts it again, so DoStopVideoRecorder acts on whichever of those commands
    ''' ran last.
    ''' </summary>
    Private process As New Process
    ''' <summary>
    ''' processPull, processFB, processConcat and processAddAudio each serve one step only: the
    ''' screenshot pull, the framebuffer pull, the mp4box join and the ffmpeg mux.
    ''' </summary>
    Private processPull As New Process
    Private processFB As New Process
    Private processConcat As New Process
    Private processAddAudio As New Process

    ''' <summary>
    ''' Placed after -s in every adb argument string; if setSerial was not called first, the
    ''' arguments carry nothing after -s.
    ''' </summary>
    Private mSerial As String
    Private mInvertColor As Boolean = False
    ''' <summary>
    ''' Checked before every recording segment; reset to False when DoGetScreenVideo starts, and set
    ''' by DoStopVideoRecorder or after the single segment allowed when mISREGISTERED is False.
    ''' </summary>
    Private mVideoCancelled As Boolean = False
#End Region

#Region "Events"
    Public Event ShotRunning()
    Public Event ShotDone()
    ''' <summary>
    ''' status is 0 when recording begins, 1 while segments are pulled, joined and muxed, and -1
    ''' together with an error text; statusTxt is one of the LNG_MAIN_ strings.
    ''' </summary>
    Public Event videoRunning(ByVal status As Integer, ByVal statusTxt As String)
    Public Event videoDone()
#End Region

    Public Sub New()

    End Sub

    Public Sub setSerial(ByVal inSerial As String)
        mSerial = inSerial
    End Sub
    ''' <summary>
    ''' Read by DoGetScreenShot to decide whether the red/blue swap runs on sc_tmp.png.
    ''' </summary>
    Public Sub setInvertColors(ByVal inVal As Boolean)
        mInvertColor = inVal
    End Sub

#Region "video recording"

    ''' <summary>
    ''' Sets the flag before killing so the recording loop, once adb exits, starts no further
    ''' segment; any exception, such as when no process was started yet, is swallowed.
    ''' </summary>
    Public Sub DoStopVideoRecorder()
        mVideoCancelled = True
        If process IsNot Nothing Then
            Try
                process.StandardInput.Close()
                process.Kill()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Replaced by a new instance for each recording when DEFAULT_SCREENCAST_AUDIO_index &gt; 0;
    ''' the segment loop below drives its pause calls.
    ''' </summary>
    Private WithEvents clsAudioRecorder As audioRecorder
    ''' <summary>
    ''' Records, pulls, joins and optionally adds sound, all on the calling thread; videoDone is
    ''' raised from Finally whatever the outcome, and any exception becomes a status -1 event.
    ''' </summary>
    Public Sub DoGetScreenVideo(ByVal inDevice As Device)
        Try
            Dim i As Integer
            mVideoCancelled = False
            ' Without screenrecord on the device the whole pipeline is skipped.
            If testADBFileExists(inDevice, "system/bin/screenrecord") Then
                RaiseEvent videoRunning(0, LNG_MAIN_41)


                '0. LAUNCH AUDIO RECORDER
                If DEFAULT_SCREENCAST_AUDIO_index > 0 Then
                    If clsAudioRecorder IsNot Nothing Then
                        clsAudioRecorder = Nothing
                    End If
                    clsAudioRecorder = New screencast.audioRecorder() '--> starts in pause
                    clsAudioRecorder.init("audio.wav")
                    clsAudioRecorder.recordFromComputer() '--> starts here (#VIDEO RECORDING SYNCHRO)
                End If

                '1. VIDEO RECORDING
                i = 0
                ' Each pass records one segment numbered i; i counts kept segments, so after the
                ' loop the device holds files 0 to i-1.
                Do While mVideoCancelled = False

                    ' Stale files from an earlier run with the same number are removed, locally
                    ' and on the device, before recording over that name.
                    If File.Exists(TempPath & "sc_tmp" & i.ToString & ".mp4") = True Then
                        File.Delete(TempPath & "sc_tmp" & i.ToString & ".mp4")
                    End If
                    If testADBFileExists(inDevice, mDistantPath & "sc_tmp" & i.ToString & ".mp4") Then
                        removeFileADB(inDevice, mDistantPath & "sc_tmp" & i.ToString & ".mp4")
                    End If


                    Dim size As String = ""
                    ' Example: "720 x 1280" becomes " --size 720x1280"; "Original" in any case
                    ' leaves size empty and no --size is passed.
                    If DEFAULT_SCREENCAST_SIZE.ToLower = "original" Then
                        'nothing
                    Else
                        size = DEFAULT_SCREENCAST_SIZE
                        size = size.Replace(" ", "")
                        size = " --size " & size.Trim
                    End If

                    Dim ADBFile As String = IO.Path.Combine(Application.StartupPath, "adb", "adb.exe")
                    Dim ADBParam As String = ""
                    ' The bit-rate setting is multiplied by 1000, so 4000 gives --bit-rate
                    ' 4000000; when mISREGISTERED is False a 30-second --time-limit is added as
                    ' well.
                    If mISREGISTERED = True Then
                        ADBParam = "-s " & mSerial & " shell screenrecord" & size & " --bit-rate " & Convert.ToDecimal(DEFAULT_SCREENCAST_BITRATE) * 1000 & " " & mDistantPath & "sc_tmp" & i.ToString & ".mp4"
                    Else
                        ADBParam = "-s " & mSerial & " shell screenrecord --time-limit 30" & size & " --bit-rate " & Convert.ToDecimal(DEFAULT_SCREENCAST_BITRATE) * 1000 & " " & mDistantPath & "sc_tmp" & i.ToString & ".mp4"
                    End If
                    process.StartInfo.UseShellExecute = False
                    process.StartInfo.RedirectStandardOutput = True
                    process.StartInfo.RedirectStandardError = True
                    ' Standard input is redirected so that DoStopVideoRecorder can close it before
                    ' the kill.
                    process.StartInfo.RedirectStandardInput = True
                    process.StartInfo.CreateNoWindow = True
                    process.StartInfo.FileName = ADBFile
                    process.StartInfo.Arguments = ADBParam
                    process.StartInfo.WorkingDirectory = IO.Path.Combine(Application.StartupPath, "adb")

                    ' The elapsed time of this segment decides both when the audio pause calls
                    ' happen and whether the segment is kept.
                    Dim checkTime As New Stopwatch

                    process.Start()

                    checkTime.Reset()
                    checkTime.Start()

                    If process IsNot Nothing Then
                        ' Polls every 50 ms and lets queued window messages run with DoEvents
                        ' while adb is recording.
                        Do While process.HasExited = False

                            'CHECK PAUSE
                            If checkTime.Elapsed.TotalMilliseconds > 3000 AndAlso DEFAULT_SCREENCAST_AUDIO_index > 0 Then
                                ' Called on every poll once the segment has run more than 3 s;
                                ' pause(True) is called after adb exits.
                                clsAudioRecorder.pause(False)
                            End If


                            Sleep(50)
                            Application.DoEvents()
                        Loop

                        'STOP PAUSE
                        If DEFAULT_SCREENCAST_AUDIO_index > 0 Then
                            clsAudioRecorder.pause(True)
                        End If
                        checkTime.Stop()
                    End If

                    ' With mISREGISTERED False only one segment is ever recorded.
                    If mISREGISTERED = False Then
                        mVideoCancelled = True
                    End If

                    ' A segment that lasted 2 s or less is dropped and ends the loop, for example
                    ' when adb returns at once; a longer one is kept even if it was stopped early.
                    ' Two full segments and a third stopped after 10 s give i = 3.
                    If checkTime.Elapsed.TotalMilliseconds > 2000 Then
                        i += 1
                    Else
                        Exit Do
                    End If
                Loop

                'STOP RECORD AUDIO
                If DEFAULT_SCREENCAST_AUDIO_index > 0 AndAlso clsAudioRecorder IsNot Nothing Then
                    clsAudioRecorder.stopAsked()
                End If

                ' Blocks the calling thread for 2 s, with no message pumping, between the audio
                ' stop request and the pulls.
                Thread.Sleep(2000)


                '2. EXTRACTING VIDEO
                RaiseEvent videoRunning(1, LNG_MAIN_42)
                Dim j As Integer
                ' Pulls segments 0 to i-1 in order and deletes each from the device right after
                ' its pull; with i = 0 nothing runs here.
                For j = 0 To i - 1
                    RaiseEvent videoRunning(1, LNG_MAIN_43 & " " & (j + 1).ToString & "/" & i.ToString)
                    Dim ADBFile As String = IO.Path.Combine(Application.StartupPath, "adb", "adb.exe")
                    Dim ADBParam As String = "-s " & mSerial & " pull " & mDistantPath & "sc_tmp" & j.ToString & ".mp4 " & TempPath & "sc_tmp" & j.ToString & ".mp4"
                    process.StartInfo.UseShellExecute = False
                    process.StartInfo.RedirectStandardOutput = True
                    process.StartInfo.RedirectStandardError = True
                    process.StartInfo.CreateNoWindow = True
                    process.StartInfo.FileName = ADBFile
                    process.StartInfo.Arguments = ADBParam
                    process.StartInfo.WorkingDirectory = IO.Path.Combine(Application.StartupPath, "adb")
                    process.Start()
                    If process IsNot Nothing Then
                        Do While process.HasExited = False
                            Sleep(50)
                            Application.DoEvents()
                        Loop
                    End If

                    removeFileADB(inDevice, mDistantPath & "sc_tmp" & j.ToString & ".mp4")
                Next

                '3. CONCAT VIDEOS
                If i = 1 Then
                    ' One segment needs no join: with audio it is renamed to sc_tmp_merged.mp4,
                    ' the input the ffmpeg step reads; without audio it is moved straight to the
                    ' output name.
                    RaiseEvent videoRunning(1, LNG_MAIN_44)
                    If DEFAULT_SCREENCAST_AUDIO_index > 0 Then
                        If File.Exists(TempPath & "sc_tmp" & (i - 1).ToString & ".mp4") = True Then
                            If File.Exists(TempPath & "sc_tmp_merged.mp4") Then
                                File.Delete(TempPath & "sc_tmp_merged.mp4")
                            End If
                            File.Move(TempPath & "sc_tmp" & (i - 1).ToString & ".mp4", TempPath & "sc_tmp_merged.mp4")
                        End If
                    Else
                        If File.Exists(TempPath & "sc_tmp" & (i - 1).ToString & ".mp4") = True Then
                            File.Move(TempPath & "sc_tmp" & (i - 1).ToString & ".mp4", FindCorrectName(DEFAULTOUTPUT_VIDEO & replaceWrongCharacters(DEFAULT_SCREENCAST_NAME) & ".mp4"))
                        End If
                    End If
                ElseIf i > 1 Then
                    ' For i = 3 the arguments become -force-cat -add T\sc_tmp0.mp4 -cat
                    ' T\sc_tmp1.mp4 -cat T\sc_tmp2.mp4 followed by the target, where T is
                    ' TempPath; the target is sc_tmp_merged.mp4 with audio, else the quoted final
                    ' output path.
                    RaiseEvent videoRunning(1, LNG_MAIN_45)
                    Dim MP4Param As String = ""
                    Dim b As Integer = 0

                    MP4Param = "-force-cat -add"
                    For b = 0 To (i - 1)
                        If b > 0 Then
                            MP4Param &= " -cat"
                        End If
                        MP4Param &= " " & TempPath & "sc_tmp" & b.ToString & ".mp4"
                    Next

                    If DEFAULT_SCREENCAST_AUDIO_index > 0 Then
                        If File.Exists(TempPath & "sc_tmp_merged.mp4") Then
                            File.Delete(TempPath & "sc_tmp_merged.mp4")
                        End If
                        MP4Param &= " " & TempPath & "sc_tmp_merged.mp4"
                    Else
                        MP4Param &= " """ & FindCorrectName(DEFAULTOUTPUT_VIDEO & replaceWrongCharacters(DEFAULT_SCREENCAST_NAME) & ".mp4") & """"
                    End If

                    ' mp4box output is not redirected, so nothing has to be read while polling for
                    ' its exit.
                    processConcat.StartInfo.UseShellExecute = False
                    processConcat.StartInfo.RedirectStandardOutput = False
                    processConcat.StartInfo.RedirectStandardError = False
                    processConcat.StartInfo.CreateNoWindow = True
                    processConcat.StartInfo.FileName = "mp4box"
                    processConcat.StartInfo.Arguments = MP4Param
                    processConcat.StartInfo.WorkingDirectory = Application.StartupPath
                    processConcat.Start()
                    If processConcat IsNot Nothing Then
                        Do While processConcat.HasExited = False
                            Sleep(50)
                            Application.DoEvents()
                        Loop
                    End If
                End If

                'ADD AUDIO: ffmpeg.exe -i test.avi -i foomusic.mp3 -ss 0.5
                'add 500ms of silence at audio begining (due to the sound catching card's unit)
                If DEFAULT_SCREENCAST_AUDIO_index > 0 Then
                    Dim audioFile As String = TempPath & "audio.wav"
                    RaiseEvent videoRunning(1, LNG_MAIN_46)
                    ' Final output path; ffmpeg writes the muxed video there directly.
                    Dim mp4SynchroIn As String = FindCorrectName(DEFAULTOUTPUT_VIDEO & replaceWrongCharacters(DEFAULT_SCREENCAST_NAME) & ".mp4")
                    If File.Exists(audioFile) = True Then
                        processAddAudio.StartInfo.UseShellExecute = False
                        processAddAudio.StartInfo.RedirectStandardOutput = True
                        processAddAudio.StartInfo.RedirectStandardError = True
                        processAddAudio.StartInfo.CreateNoWindow = True
                        processAddAudio.StartInfo.FileName = "ffmpeg"
                        ' The video stream is copied and the wav is encoded to AAC at 160k in two
                        ' channels; -ss 0.5 placed before the second -i applies to the audio input
                        ' only, so reading of the wav begins 0.5 s in.
                        processAddAudio.StartInfo.Arguments = "-i " & TempPath & "sc_tmp_merged.mp4 -ss 0.5 -i " & audioFile & " -vcodec copy -acodec aac -strict experimental -ab 160k -ac 2 """ & mp4SynchroIn & """"
                        processAddAudio.StartInfo.WorkingDirectory = Application.StartupPath
                        processAddAudio.Start()
                        If processAddAudio IsNot Nothing Then
                            Dim session As String
                            ' stderr is read line by line while ffmpeg runs so its redirected
                            ' output keeps being consumed; each line is appended to log.
                            Do While processAddAudio.HasExited = False
                                session = processAddAudio.StandardError.ReadLine()
                                log &= session & vbCrLf
                                Application.DoEvents()
                            Loop
                            '----- READ LAST LINES REMAINING:
                            session = ""
                            ' After exit, the lines still buffered are drained until ReadLine
                            ' returns Nothing at end of stream.
                            Do While Not session Is Nothing
                                session = processAddAudio.StandardError.ReadLine()
                                log &= session & vbCrLf
                            Loop
                        End If

                        ' A missing output is the only failure reported from the audio step; the
                        ' ffmpeg exit code is not checked. The joined video is then kept without sound.
                        If File.Exists(mp4SynchroIn) = False Then
                            RaiseEvent videoRunning(-1, LNG_MAIN_47)
                            File.Move(TempPath & "sc_tmp_merged.mp4", mp4SynchroIn)
                        End If

                        '4. DELETE VIDEOS
                        Try
                            ' The temporary merged file and the wav are removed; failures here are
                            ' ignored.
                            File.Delete(TempPath & "sc_tmp_merged.mp4")
                            File.Delete(audioFile)
                        Catch ex As Exception
                        End Try
                    Else
                        ' With no wav found, the joined video is moved to the output name without
                        ' sound.
                        File.Move(TempPath & "sc_tmp_merged.mp4", FindCorrectName(DEFAULTOUTPUT_VIDEO & replaceWrongCharacters(DEFAULT_SCREENCAST_NAME) & ".mp4")) 'copy without audio
                    End If
                End If
            Else
                ' No screenrecord on the device: nothing was recorded.
                RaiseEvent videoRunning(-1, LNG_MAIN_48)
            End If
        Catch ex As Exception
            RaiseEvent videoRunning(-1, LNG_MAIN_48)
        Finally
            RaiseEvent videoDone()
        End Try
    End Sub
#End Region

#Region "screenshot"
    ''' <summary>
    ''' Captures with screencap and pulls to sc_tmp.png, falling back to the raw framebuffer when no
    ''' PNG arrives, then applies invert, rotation and format conversion in that order; ShotDone is
    ''' raised both on success and on any exception.
    ''' </summary>
    Public Sub DoGetScreenShot()
        Try
            ' The old local PNG is deleted first so that the existence check after the pull
            ' reflects this capture only.
            If File.Exists(TempPath & "sc_tmp.png") Then File.Delete(TempPath & "sc_tmp.png")
            Dim ADBFile As String = IO.Path.Combine(Application.StartupPath, "adb", "adb.exe")
            Dim ADBParam As String = "-s " & mSerial & " shell screencap -p " & mDistantPath & "sc_tmp.png"
            process.StartInfo.UseShellExecute = False
            process.StartInfo.RedirectStandardOutput = True
            process.StartInfo.RedirectStandardError = True
            process.StartInfo.CreateNoWindow = True
            process.StartInfo.FileName = ADBFile
            process.StartInfo.Arguments = ADBParam
            process.StartInfo.WorkingDirectory = IO.Path.Combine(Application.StartupPath, "adb")
            process.Start()
            If process IsNot Nothing Then
                Do While process.HasExited = False
                    Sleep(50)
                    Application.DoEvents()
                Loop
            End If


            '2. PULL THE IMAGE
            processPull.StartInfo.UseShellExecute = False
            processPull.StartInfo.RedirectStandardOutput = True
            processPull.StartInfo.RedirectStandardError = True
            processPull.StartInfo.CreateNoWindow = True
            processPull.StartInfo.FileName = ADBFile
            processPull.StartInfo.Arguments = "-s " & mSerial & " pull " & mDistantPath & "sc_tmp.png " & TempPath & "sc_tmp.png"
            processPull.StartInfo.WorkingDirectory = IO.Path.Combine(Application.StartupPath, "adb")
            processPull.Start()
            If processPull IsNot Nothing Then
                Do While processPull.HasExited = False
                    Sleep(50)
                    Application.DoEvents()
                Loop
            End If

            ' A missing local PNG is the only trigger for the fallback; adb exit codes are not
            ' read.
            If Not File.Exists(TempPath & "sc_tmp.png") Then

                '3. BACKUP CODE IN CASE WE DON'T HAVE A SCREENCAP COMMAND: READ /DEV/graphics/fb0
                If File.Exists(TempPath & "sc_tmp.fb0") Then
                    File.Delete(TempPath & "sc_tmp.fb0")
                End If
                processFB.StartInfo.UseShellExecute = False
                processFB.StartInfo.RedirectStandardOutput = True
                processFB.StartInfo.RedirectStandardError = True
                processFB.StartInfo.CreateNoWindow = True
                processFB.StartInfo.FileName = ADBFile
                ' Pulls /dev/graphics/fb0 as raw bytes into sc_tmp.fb0; FFConverter.DoConvert is
                ' then called with no arguments, and the steps after it work on sc_tmp.png.
                processFB.StartInfo.Arguments = "-s " & mSerial & " pull /dev/graphics/fb0 " & TempPath & "sc_tmp.fb0"
                processFB.StartInfo.WorkingDirectory = IO.Path.Combine(Application.StartupPath, "adb")
                processFB.Start()
                If processFB IsNot Nothing Then
                    Do While processFB.HasExited = False
                        Sleep(50)
                        Application.DoEvents()
                    Loop
                End If


                '2. CONVERT .RAW TO .PNG
                Dim FF As New FFConverter
                FF.DoConvert()

                '2 bis : PROCESS ROTATION /INVERT
                If mInvertColor = True Then
                    invertColorBmp()
                End If

                ' Rotation runs unless the setting is "no" in any case; the setting string is
                ' passed on as the angle in degrees.
                If DEFAULT_SCREENSHOT_ROTATE.ToLower.CompareTo("no") <> 0 Then
                    RotateImage(DEFAULT_SCREENSHOT_ROTATE)
                End If

                '3.   TRANSFORM TO BMP/JPG/GIF
                If DEFAULT_SCREENSHOT_FORMAT.ToLower.CompareTo("png") <> 0 Then
                    ' Any format other than png is written as an extra sc_tmp.<ext> file next to
                    ' sc_tmp.png.
                    transformFormat()
                End If
            Else

                '2 bis : PROCESS ROTATION /INVERT
                If mInvertColor = True Then
                    invertColorBmp()
                End If

                If DEFAULT_SCREENSHOT_ROTATE.ToLower.CompareTo("no") <> 0 Then
                    RotateImage(DEFAULT_SCREENSHOT_ROTATE)
                End If

                '3.   TRANSFORM TO BMP/JPG/GIF
                If DEFAULT_SCREENSHOT_FORMAT.ToLower.CompareTo("png") <> 0 Then
                    transformFormat()
                End If

            End If

            RaiseEvent ShotDone()

        Catch ex As Exception
            RaiseEvent ShotDone()
        End Try
    End Sub

    ''' <summary>
    ''' Loads sc_tmp.png and saves a copy as bmp, jpg or gif according to the lower-cased setting;
    ''' any other value saves nothing, and sc_tmp.png itself is left in place.
    ''' </summary>
    Private Sub transformFormat()
        Dim img1 As New Bitmap(TempPath & "sc_tmp.png")
        If DEFAULT_SCREENSHOT_FORMAT.ToLower.CompareTo("bmp") = 0 Then
            img1.Save(TempPath & "sc_tmp." & DEFAULT_SCREENSHOT_FORMAT.ToLower, Imaging.ImageFormat.Bmp)
        End If
        If DEFAULT_SCREENSHOT_FORMAT.ToLower.CompareTo("jpg") = 0 Then
            img1.Save(TempPath & "sc_tmp." & DEFAULT_SCREENSHOT_FORMAT.ToLower, Imaging.ImageFormat.Jpeg)
        End If
        If DEFAULT_SCREENSHOT_FORMAT.ToLower.CompareTo("gif") = 0 Then
            img1.Save(TempPath & "sc_tmp." & DEFAULT_SCREENSHOT_FORMAT.ToLower, Imaging.ImageFormat.Gif)
        End If
        img1.Dispose()
        img1 = Nothing
    End Sub

    ''' <summary>
    ''' Builds a new bitmap with the red and blue channels swapped, keeping alpha and green, so ARGB
    ''' (255, 10, 20, 30) becomes (255, 30, 20, 10); GetPixel and SetPixel visit every pixel, so the
    ''' cost grows with width times height.
    ''' </summary>
    Private Sub invertColorBmp()
        Dim img1 As New Bitmap(TempPath & "sc_tmp.png")


        'Convert   -   VERT -> BLEU -> ROUGE

        Dim height As Integer = img1.Height
        Dim width As Integer = img1.Width
        Dim img2 As Bitmap = New Bitmap(width, height)

        Dim i, j As Integer
        For j = 0 To height - 1
            For i = 0 To width - 1
                Dim c As Color = img1.GetPixel(i, j) 'Get Pixel color 
                Dim alpha As Byte = c.A
                Dim red As Byte = c.R
                Dim green As Byte = c.G
                Dim blue As Byte = c.B
                img2.SetPixel(i, j, Color.FromArgb(alpha, blue, green, red))
            Next
        Next

        ' A Bitmap loaded from a file keeps that file open until disposed, so the source must be
        ' released before saving over the same path.
        img1.Dispose()
        img1 = Nothing
        img2.Save(TempPath & "sc_tmp.png", Imaging.ImageFormat.Png)
        img2.Dispose()
    End Sub

    ''' <summary>
    ''' angle is in degrees and turns clockwise as Graphics.RotateTransform draws it.
    ''' </summary>
    Private Sub RotateImage(ByVal angle As Single)

        Dim img1 As New Bitmap(TempPath & "sc_tmp.png")

        ' The image turns about the centre of the canvas. A quarter turn swaps the canvas's width
        ' and height, so a 1080x1920 image turned by 90° gives 1920x1080.
        Dim quarterTurn As Boolean = Math.Abs(angle Mod 180) = 90
        ' Any angle whose remainder modulo 180 is ±90 counts as a quarter turn, so 90, 270 and -90
        ' all swap the sides; other angles keep the original canvas, so at 45° the corners fall
        ' outside and are cut off.
        Dim bmp As New Bitmap(If(quarterTurn, img1.Height, img1.Width), If(quarterTurn, img1.Width, img1.Height))
        Dim gfx As Graphics = Graphics.FromImage(bmp)
        ' Moves the origin to the new canvas centre, rotates there, then shifts back by half the
        ' source size so the source centre lands on the canvas centre.
        gfx.TranslateTransform(CType(bmp.Width / 2, Single), CType(bmp.Height / 2, Single))
        gfx.RotateTransform(angle)
        gfx.TranslateTransform(CType(-img1.Width / 2, Single), CType(-img1.Height / 2, Single))
        gfx.DrawImage(img1, New Point(0, 0))
        gfx.Dispose()
        img1.Dispose()
        img1 = Nothing
        bmp.Save(TempPath & "sc_tmp.png", Imaging.ImageFormat.Png)
        bmp.Dispose()
    End Sub
#End Region

#Region "shrink windows"
    ''' <summary>
    ''' Auto lets the runtime choose the Unicode or ANSI entry point; the function returns a
    ''' character count for the path written into the StringBuilder, bounded by intBufferSize.
    ''' </summary>
    Private Declare Auto Function GetShortPathName Lib "kernel32.dll" ( _
    ByVal strLongPath As String, ByVal objStringBuilder As StringBuilder, _
    ByVal intBufferSize As Integer) As Integer

    Private Declare Auto Function GetLongPathName Lib "kernel32.dll" ( _
    ByVal strShortPath As String, ByVal objStringBuilder As StringBuilder, _
    ByVal intBufferSize As Integer) As Integer

    Public Delegate Function CallBack(ByVal hwnd As Integer, _
    ByVal lParam As Integer) As Boolean
    ''' <summary>
    ''' Values are the Win32 console control event codes that GenerateConsoleCtrlEvent takes as its
    ''' first argument.
    ''' </summary>
    Public Enum ConsoleCtrlEvent
        CTRL_C = 0
        CTRL_BREAK = 1
        CTRL_CLOSE = 2
        CTRL_LOGOFF = 5
        CTRL_SHUTDOWN = 6
    End Enum
    Public Declare Auto Function GenerateConsoleCtrlEvent Lib "kernel32" ( _
    ByVal dwCtrlEvent As ConsoleCtrlEvent, ByVal dwProcessGroupId As Integer) _
    As Boolean
    Declare Function EnumWindows Lib "user32" Alias "EnumWindows" ( _
    ByVal Adress As CallBack, ByVal y As Integer) As Integer
    Declare Function IsWindowVisible Lib "user32.dll" (ByVal hwnd As IntPtr) _
    As Boolean

    Const SW_HIDE As Integer = 0
    Const SW_RESTORE As Integer = 9

    Private hWnd As Integer

    ''' <summary>
    ''' Bound to the ANSI entry point; the window text is written into the String buffer passed in,
    ''' whose capacity is given by cch.
    ''' </summary>
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" ( _
         ByVal hwnd As Int32, ByVal lpWindowText As String, _
         ByVal cch As Int32) As Object

    Private Declare Auto Function FindWindow Lib "user32.dll" ( _
        ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    Private Declare Auto Function FindWindowEx Lib "user32.dll" ( _
    ByVal hwndParent As IntPtr, ByVal hwndChildAfter As IntPtr, _
    ByVal lpszClass As String, ByVal lpszWindow As String) As IntPtr

    Private Declare Function ShowWindow Lib "user32.dll" ( _
    ByVal hwnd As IntPtr, ByVal nCmdShow As ShowWindowCommands) As Boolean

    Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hwnd As IntPtr) As Integer

    Const SW_SHOWNORMAL As Integer = 1
    ''' <summary>
    ''' Values mirror the Win32 SW_ show codes; Maximize and ShowMaximized share 3, and the SW_HIDE
    ''' and SW_RESTORE constants above equal Hide and Restore.
    ''' </summary>
    Enum ShowWindowCommands As Integer
        Hide = 0
        Normal = 1
        ShowMinimized = 2
        Maximize = 3
        ShowMaximized = 3
        ShowNoActivate = 4
        Show = 5
        Minimize = 6
        ShowMinNoActive = 7
        ShowNA = 8
        Restore = 9
        ShowDefault = 10
        ForceMinimize = 11
    End Enum

    Private ActiveWindows As New Collection(Of IntPtr)
    Public selectedIndex As Integer
#End Region

End Class
