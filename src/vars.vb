Imports System.IO
Imports System.Security.Cryptography


''' <summary>
''' Global state shared across the program, with every field public. Call retrieveVariables before
''' reading the DEFAULT_ fields, because most of them start as Nothing until it runs.
''' </summary>
Module vars

    Public currentSerialSelected As String
	Public LANGUAGE As String

    'save preferences options
    Public DEFAULTOUTPUT_SCREENSHOT As String
    Public DEFAULT_SCREENSHOT_NAME As String
    Public DEFAULT_SCREENCAST_NAME As String
    Public DEFAULT_SCREENCAST_AUDIO As String
    ''' <summary>
    ''' Kept alongside DEFAULT_SCREENCAST_AUDIO. retrieveVariables pairs "No Audio" with index 0.
    ''' </summary>
    Public DEFAULT_SCREENCAST_AUDIO_index As Integer
    Public DEFAULTOUTPUT_VIDEO As String
    Public DEFAULT_SCREENSHOT_FORMAT As String
    Public DEFAULT_SCREENSHOT_ROTATE As String
    Public DEFAULT_SCREENSHOT_INVERTCOLOR As Boolean = False
    Public DEFAULT_SCREENCAST_BITRATE As String
    Public DEFAULT_SCREENCAST_SIZE As String

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so text can be appended to it at once.
    ''' </summary>
    Public log As String = ""

    Public mDistantPath As String

    Public mirroring As Boolean = False
    Public mbOptionRecordVideo As Boolean = False
    Public mbOptionSaveScreenShot As Boolean = False
    Public REGISTERED As Boolean = False
    Public mISREGISTERED As Boolean = False


    ''' <summary>
    ''' Only the screenshot and screencast base names are written here. They go to the same section
    ''' and key pairs that retrieveVariables reads, so a saved name comes back on the next load.
    ''' </summary>
    Sub saveVariables()
        'save in user settings for option dialogbox
        ini.EcrireINI("SCREENSHOT", "SCREENSHOTNAME", DEFAULT_SCREENSHOT_NAME)
        ini.EcrireINI("SCREENCAST", "SCREENCASTNAME", DEFAULT_SCREENCAST_NAME)
    End Sub


    ''' <summary>
    ''' Reads each preference from the INI with "" as the fallback, then swaps in a built-in default
    ''' whenever the value is empty. After this runs, none of the string settings set here is empty.
    ''' </summary>
    Sub retrieveVariables()
        'default screenshot path
        DEFAULTOUTPUT_SCREENSHOT = ini.LireINI("OUTPUT", "DIR_SCREENSHOT", "")
        ' A stored directory is kept only if it still exists on disk. An empty or vanished path
        ' falls back to the screenshot folder under Documents, which
        ' GetSpecialFolderPath_Screenshot creates if needed.
        If DEFAULTOUTPUT_SCREENSHOT.Length = 0 Then DEFAULTOUTPUT_SCREENSHOT = GetSpecialFolderPath_Screenshot() Else If ini.FolderExists(DEFAULTOUTPUT_SCREENSHOT) = False Then DEFAULTOUTPUT_SCREENSHOT = GetSpecialFolderPath_Screenshot()

        'default video path
        DEFAULTOUTPUT_VIDEO = ini.LireINI("OUTPUT", "DIR_VIDEO", "")
        ' Same rule as the screenshot directory, but the fallback is the videos folder.
        If DEFAULTOUTPUT_VIDEO.Length = 0 Then DEFAULTOUTPUT_VIDEO = GetSpecialFolderPath_Videos() Else If ini.FolderExists(DEFAULTOUTPUT_VIDEO) = False Then DEFAULTOUTPUT_VIDEO = GetSpecialFolderPath_Videos()

        DEFAULT_SCREENSHOT_NAME = ini.LireINI("SCREENSHOT", "SCREENSHOTNAME", "")
        If DEFAULT_SCREENSHOT_NAME.Length = 0 Then DEFAULT_SCREENSHOT_NAME = "screenshot"

        DEFAULT_SCREENCAST_NAME = ini.LireINI("SCREENCAST", "SCREENCASTNAME", "")
        If DEFAULT_SCREENCAST_NAME.Length = 0 Then DEFAULT_SCREENCAST_NAME = "screencast"

        ' Bitrate and size stay as strings, with "3000" and "Original" as defaults when the key is
        ' absent or empty.
        DEFAULT_SCREENCAST_BITRATE = ini.LireINI("SCREENCAST", "SCREENCASTBITRATE", "")
        If DEFAULT_SCREENCAST_BITRATE.Length = 0 Then DEFAULT_SCREENCAST_BITRATE = "3000"

        DEFAULT_SCREENCAST_SIZE = ini.LireINI("SCREENCAST", "SCREENCASTSIZE", "")
        If DEFAULT_SCREENCAST_SIZE.Length = 0 Then DEFAULT_SCREENCAST_SIZE = "Original"


        DEFAULT_SCREENSHOT_FORMAT = ini.LireINI("SCREENSHOT", "DEFAULTFORMAT", "")
        If DEFAULT_SCREENSHOT_FORMAT.Length = 0 Then DEFAULT_SCREENSHOT_FORMAT = "PNG"

        ' Every branch below sets "No Audio" and index 0, so the audio default is the same
        ' whatever DEFAULTAUDIO holds.
        Dim defaultAudio As String = ini.LireINI("SCREENCAST", "DEFAULTAUDIO", "")
        If defaultAudio.Length = 0 Then
            DEFAULT_SCREENCAST_AUDIO = "No Audio"
            DEFAULT_SCREENCAST_AUDIO_index = 0
        Else
            If defaultAudio = "0" Then
                DEFAULT_SCREENCAST_AUDIO = "No Audio"
                DEFAULT_SCREENCAST_AUDIO_index = 0
            Else
                DEFAULT_SCREENCAST_AUDIO = "No Audio"
                DEFAULT_SCREENCAST_AUDIO_index = 0
            End If
        End If

        DEFAULT_SCREENSHOT_ROTATE = ini.LireINI("SCREENSHOT", "ROTATE", "")
        If DEFAULT_SCREENSHOT_ROTATE.Length = 0 Then DEFAULT_SCREENSHOT_ROTATE = "No"

        ' Only a case-insensitive "true" turns inversion on. For example, "TRUE" gives True, while
        ' "1" or "yes" gives False.
        Dim invertColor As String = ini.LireINI("SCREENSHOT", "INVERTCOLOR", "")
        If invertColor.Length = 0 Then
            DEFAULT_SCREENSHOT_INVERTCOLOR = False
        Else
            DEFAULT_SCREENSHOT_INVERTCOLOR = False
            If invertColor.ToLower = "true" Then
                DEFAULT_SCREENSHOT_INVERTCOLOR = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Takes the Documents path and adds a trailing separator if it lacks one. It then appends a
    ''' fixed application folder and then "Screenshot", creating each level with MkDir when it is
    ''' absent. The returned path always ends with a separator.
    ''' </summary>
    Function GetSpecialFolderPath_Screenshot() As String
        GetSpecialFolderPath_Screenshot = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If Right(GetSpecialFolderPath_Screenshot, 1) <> Path.DirectorySeparatorChar Then GetSpecialFolderPath_Screenshot = GetSpecialFolderPath_Screenshot & Path.DirectorySeparatorChar
        GetSpecialFolderPath_Screenshot = GetSpecialFolderPath_Screenshot & "Symenex" & Path.DirectorySeparatorChar
        If ini.FolderExists(GetSpecialFolderPath_Screenshot) = False Then MkDir(GetSpecialFolderPath_Screenshot)
        GetSpecialFolderPath_Screenshot = GetSpecialFolderPath_Screenshot & "Screenshot" & Path.DirectorySeparatorChar
        If ini.FolderExists(GetSpecialFolderPath_Screenshot) = False Then MkDir(GetSpecialFolderPath_Screenshot)
    End Function

    ''' <summary>
    ''' Built the same way as the screenshot folder, but the last level is "Videos". Both functions
    ''' share the same parent folder under Documents.
    ''' </summary>
    Function GetSpecialFolderPath_Videos() As String
        GetSpecialFolderPath_Videos = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If Right(GetSpecialFolderPath_Videos, 1) <> Path.DirectorySeparatorChar Then GetSpecialFolderPath_Videos = GetSpecialFolderPath_Videos & Path.DirectorySeparatorChar
        GetSpecialFolderPath_Videos = GetSpecialFolderPath_Videos & "Symenex" & Path.DirectorySeparatorChar
        If ini.FolderExists(GetSpecialFolderPath_Videos) = False Then MkDir(GetSpecialFolderPath_Videos)
        GetSpecialFolderPath_Videos = GetSpecialFolderPath_Videos & "Videos" & Path.DirectorySeparatorChar
        If ini.FolderExists(GetSpecialFolderPath_Videos) = False Then MkDir(GetSpecialFolderPath_Videos)
    End Function



End Module
