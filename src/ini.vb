' Finds the application's Config.ini under roaming AppData, or beside the executable, and reads
' and writes it through the Windows private-profile functions. getDefaultIniPath has to run first
' because it stores the path in Fichier. EcrireINI, SupprimeINI, removeIni, SectionsINI and
' LireINI (when given no file argument) all use Fichier. getDefaultIniPath also fills
' defaultLocation and TempPath.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms

Module ini
    Private Declare Function GetDesktopWindow Lib "user32" () As Long
    Private Const SW_HIDE As Short = 0
    Private Const SW_SHOWNORMAL As Short = 1
    Private Const SW_SHOWMINIMIZE As Short = 2
    Private Const SW_SHOWMAXIMIZE As Short = 3
    Private Const SW_SHOWNOACTIVE As Short = 4

    ''' <summary>
    ''' Nothing until getDefaultIniPath assigns it.
    ''' </summary>
    Private Fichier As String

    ''' <summary>
    ''' Buffer size handed to the profile API; longer values and section lists are cut to fit.
    ''' </summary>
    Private Const MAX_ENTRY As Integer = 32768



    Public defaultLocation As String = ""

    Public TempPath As String = ""

    ''' <summary>
    ''' Returns the config INI path and, as side effects, sets Fichier, defaultLocation and
    ''' TempPath. It uses roaming AppData\Symenex\ScreenCast\ and falls back to the startup folder.
    ''' With On Error Resume Next, a failing MkDir is skipped and execution carries on.
    ''' </summary>
    Public Function getDefaultIniPath() As String

        On Error Resume Next

        Dim tmpPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
        ' Guarantees a trailing separator so the plain concatenations below form valid paths. For
        ' example, "...\AppData\Roaming" becomes "...\AppData\Roaming\" on Windows.
        If tmpPath.Substring(tmpPath.Length - 1, 1) <> Path.DirectorySeparatorChar Then tmpPath &= Path.DirectorySeparatorChar

        If FolderExists(tmpPath) = True Then
            ' App Data exists
            defaultLocation = tmpPath

            defaultLocation &= "Symenex" & Path.DirectorySeparatorChar
            If FolderExists(defaultLocation) = False Then
                MkDir(defaultLocation)
            End If
            defaultLocation &= "ScreenCast" & Path.DirectorySeparatorChar
            If FolderExists(defaultLocation) = False Then
                MkDir(defaultLocation)
            End If

            'temp file ini
            TempPath = defaultLocation
            If FolderExists(TempPath) = False Then
                MkDir(TempPath)
            End If
            TempPath &= "tmp" & Path.DirectorySeparatorChar
            If FolderExists(TempPath) = False Then
                MkDir(TempPath)
            End If
            'ConfigIniPath
            tmpPath &= "Symenex" & Path.DirectorySeparatorChar
            If FolderExists(tmpPath) = False Then
                MkDir(tmpPath)
            End If
            tmpPath &= "ScreenCast" & Path.DirectorySeparatorChar
            If FolderExists(tmpPath) = False Then
                MkDir(tmpPath)
            End If
            ' With AppData at ...\AppData\Roaming\, this yields
            ' ...\Roaming\Symenex\ScreenCast\Config.ini. That is the same folder held in
            ' defaultLocation, while TempPath points to its tmp\ subfolder.
            tmpPath &= "Config.ini"

        Else
            ' In this fallback TempPath is the startup folder itself, with no tmp subfolder, and
            ' Config.ini sits next to the executable.
            defaultLocation = Application.StartupPath
            If defaultLocation.Substring(defaultLocation.Length - 1, 1) <> Path.DirectorySeparatorChar Then defaultLocation &= Path.DirectorySeparatorChar
            TempPath = defaultLocation
            tmpPath = Path.Combine(Application.StartupPath, "Config.ini")
        End If
        Fichier = tmpPath

        Return tmpPath

    End Function

    Public Sub removeIni()

        ' Relies on Fichier having been set by getDefaultIniPath.
        Kill(Fichier)
    End Sub

    Public Function FolderExists(ByVal FolderPath As String) As Boolean
        Dim drInfo As New DirectoryInfo(FolderPath)
        ' Exists is also False when the path names a file rather than a folder.
        Return drInfo.Exists
    End Function


    Public Function FileExist(ByVal Fichier As String) As Boolean
        On Error Resume Next
        Dim tailleFichier As Long = FileLen(Fichier)
        ' FileLen raises an error for a missing file, leaving Err.Number above zero; a zero-length
        ' file still counts as present.
        Dim existeFichier As Boolean = Err.Number <= 0
        On Error GoTo 0

        Return existeFichier
    End Function

    Public Function LireINI(ByVal Entete As String, ByVal Variable As String, Optional ByVal infichier As String = "") As String

        Dim Defaut As String = ""

        Try
            Dim bufStr As New System.Text.StringBuilder(MAX_ENTRY)
            Dim fichierutil As String

            If infichier = "" Then fichierutil = Fichier Else fichierutil = infichier
            ' An absent key comes back as Defaut, the same result as a key set to an empty value.
            GetPrivateProfileString(Entete, Variable, Defaut, bufStr, MAX_ENTRY, fichierutil)

            Return bufStr.ToString
        Catch
            Return Defaut
        End Try
    End Function
    Public Function EcrireINI(ByVal Entete As String, ByVal Variable As String, ByVal Valeur As String)
        EcrireINI = WritePrivateProfileString(Entete, Variable, Valeur, Fichier)
    End Function
    Public Function SupprimeINI(ByVal Entete As String, Optional ByVal Variable As String = Nothing)

        Dim Valeur As String = Nothing
        ' A Nothing value removes the key, and leaving Variable as Nothing removes the whole
        ' section.
        SupprimeINI = WritePrivateProfileString(Entete, Variable, Valeur, Fichier)
    End Function

    Public Function ShellExecLaunchFile(ByVal strPathFile As String, ByVal strOpenInPath As String, ByVal strArguments As String) As Long
        Dim hwndDesktop As Integer
        hwndDesktop = 0
        ' Handle 0 gives the launched file no owner window; the raw ShellExecute result is
        ' returned unchanged.
        ShellExecLaunchFile = ShellExecute(hwndDesktop, "Open", strPathFile, strArguments, strOpenInPath, SW_SHOWNORMAL)
    End Function


    Public Function SectionsINI() As System.Collections.ArrayList
        Dim outp As New ArrayList()
        Dim Sections As String
        Dim Str() As Byte
        Dim lenStr As Integer
        Dim enc As System.Text.ASCIIEncoding

        ' ReDim with upper bound MAX_ENTRY gives one byte more than the MAX_ENTRY size passed to the
        ' API.
        ReDim Str(MAX_ENTRY)
        Dim i As Integer = 0

        Try
            ' The API fills Str with each section name followed by a null and ends the list with a
            ' second null.
            lenStr = GetPrivateProfileSectionNames(Str, MAX_ENTRY, Fichier)
        Catch
            Return outp
        End Try

        enc = New System.Text.ASCIIEncoding()
        If lenStr > 0 Then
            ' ASCII decoding turns any byte above 127 into "?", so non-ASCII section names come
            ' back altered.
            Sections = enc.GetString(Str)
            lenStr = 0
            i = -1
            While True

                ' For "a\0bc\0\0", i=-1 finds the null at 1 and adds "a". Then i=1 finds 4 and
                ' adds "bc". Then i=4 finds 5, and 5-4=1 marks the closing double null, leaving
                ' two names.
                lenStr = Sections.IndexOf(Chr(0), i + 1)
                If lenStr - i = 1 Then Exit While
                If lenStr = -1 Then Exit While
                Try
                    outp.Add(Sections.Substring(i + 1, lenStr - i - 1))
                Catch
                End Try
                i = lenStr
            End While
        End If
        Return outp
    End Function

End Module
