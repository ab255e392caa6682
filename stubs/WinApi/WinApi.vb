' Stand-in for the Windows DLL functions that ini.vb and langue.vb declare: kernel32's private
' profile (INI file) functions, done on the file itself, and shell32's ShellExecute, handed to the
' system's handler. Names and parameter shapes are those of the declarations they replace.
Imports System.Text

Public Module WinApi

    ' Reads the file as a list of lines; a missing file is an empty list.
    Private Function ReadLines(fileName As String) As List(Of String)
        If fileName Is Nothing OrElse Not File.Exists(fileName) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(fileName))
    End Function

    Private Function SectionName(line As String) As String
        Dim t As String = line.Trim()
        If t.StartsWith("[") AndAlso t.Contains("]") Then Return t.Substring(1, t.IndexOf("]"c) - 1).Trim()
        Return Nothing
    End Function

    Private Function KeyName(line As String) As String
        Dim t As String = line.Trim()
        If t.Length = 0 OrElse t.StartsWith(";") OrElse Not t.Contains("=") Then Return Nothing
        Return t.Substring(0, t.IndexOf("="c)).Trim()
    End Function

    Private Function Same(a As String, b As String) As Boolean
        Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    ' Index of the section's header line, and the index just past its last line.
    Private Function FindSection(lines As List(Of String), section As String, ByRef endIndex As Integer) As Integer
        Dim start As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim name As String = SectionName(lines(i))
            If name Is Nothing Then Continue For
            If start >= 0 Then
                endIndex = i
                Return start
            End If
            If Same(name, section) Then start = i
        Next
        endIndex = lines.Count
        Return start
    End Function

    ' The text the API answers: a value, or the null-separated section or key names.
    Private Function Lookup(section As String, key As String, defaultValue As String, fileName As String) As String
        Dim lines As List(Of String) = ReadLines(fileName)
        Dim names As New StringBuilder
        If section Is Nothing Then
            For Each line As String In lines
                If SectionName(line) IsNot Nothing Then names.Append(SectionName(line)).Append(ChrW(0))
            Next
            Return names.ToString()
        End If
        Dim last As Integer
        Dim start As Integer = FindSection(lines, section, last)
        If start >= 0 Then
            For i As Integer = start + 1 To last - 1
                Dim name As String = KeyName(lines(i))
                If name Is Nothing Then Continue For
                If key Is Nothing Then
                    names.Append(name).Append(ChrW(0))
                ElseIf Same(name, key) Then
                    Dim value As String = lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
                    If value.Length > 1 AndAlso (value.StartsWith("""") AndAlso value.EndsWith("""")) Then value = value.Substring(1, value.Length - 2)
                    Return value
                End If
            Next
        End If
        If key Is Nothing Then Return names.ToString()
        Return If(defaultValue, "").Trim()
    End Function

    ' Copies text into a buffer of nSize characters as the API does: cut to leave room for the
    ' terminating null, and answers the count copied.
    Private Function Fit(text As String, nSize As Integer) As String
        If nSize <= 0 Then Return ""
        If text.Length > nSize - 1 Then text = text.Substring(0, nSize - 1)
        Return text
    End Function

    Public Function GetPrivateProfileString(lpApplicationName As String, lpKeyName As String, lpDefault As String, lpReturnedString As StringBuilder, nSize As Integer, lpFileName As String) As Integer
        Dim text As String = Fit(Lookup(lpApplicationName, lpKeyName, lpDefault, lpFileName), nSize)
        lpReturnedString.Length = 0
        lpReturnedString.Append(text)
        Return text.Length
    End Function

    ''' <summary>The form that fills a String buffer: the result stands at its start, then a null.</summary>
    Public Function GetPrivateProfileString(lpApplicationName As String, lpKeyName As String, lpDefault As String, ByRef lpReturnedString As String, nSize As Integer, lpFileName As String) As Integer
        Dim text As String = Fit(Lookup(lpApplicationName, lpKeyName, lpDefault, lpFileName), nSize)
        Dim rest As Integer = Math.Max(0, lpReturnedString.Length - text.Length - 1)
        lpReturnedString = text & ChrW(0) & lpReturnedString.Substring(lpReturnedString.Length - rest)
        Return text.Length
    End Function

    Public Function GetPrivateProfileSectionNames(lpszReturnBuffer As Byte(), nSize As Integer, lpFileName As String) As Integer
        Dim text As String = Lookup(Nothing, Nothing, Nothing, lpFileName)
        Dim size As Integer = Math.Min(nSize, lpszReturnBuffer.Length)
        If text.Length > size - 1 Then text = text.Substring(0, Math.Max(0, size - 2)) & ChrW(0)
        Dim bytes As Byte() = Encoding.Default.GetBytes(text)
        Array.Clear(lpszReturnBuffer, 0, size)
        Array.Copy(bytes, lpszReturnBuffer, Math.Min(bytes.Length, size))
        Return bytes.Length
    End Function

    ''' <summary>
    ''' Sets a key, creating file and section as needed. A Nothing value deletes the key; a Nothing
    ''' key deletes the whole section.
    ''' </summary>
    Public Function WritePrivateProfileString(lpApplicationName As String, lpKeyName As String, lpString As String, lpFileName As String) As Integer
        Try
            Dim lines As List(Of String) = ReadLines(lpFileName)
            Dim last As Integer
            Dim start As Integer = FindSection(lines, lpApplicationName, last)
            If lpKeyName Is Nothing Then
                If start >= 0 Then lines.RemoveRange(start, last - start)
            Else
                If start < 0 AndAlso lpString IsNot Nothing Then
                    lines.Add("[" & lpApplicationName & "]")
                    start = lines.Count - 1
                    last = lines.Count
                End If
                If start >= 0 Then
                    Dim found As Integer = -1
                    For i As Integer = start + 1 To last - 1
                        If Same(KeyName(lines(i)), lpKeyName) Then found = i
                    Next
                    If lpString Is Nothing Then
                        If found >= 0 Then lines.RemoveAt(found)
                    ElseIf found >= 0 Then
                        lines(found) = lpKeyName & "=" & lpString
                    Else
                        ' After the section's last non-blank line.
                        Dim at As Integer = last
                        While at > start + 1 AndAlso lines(at - 1).Trim().Length = 0
                            at -= 1
                        End While
                        lines.Insert(at, lpKeyName & "=" & lpString)
                    End If
                End If
            End If
            File.WriteAllLines(lpFileName, lines)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Opens a file, folder or URL with the system's handler (xdg-open where there is no shell32).
    ''' Answers above 32 on success, 2 for a path that does not exist, 31 when nothing opens it.
    ''' </summary>
    Public Function ShellExecute(hwnd As Integer, lpOperation As String, lpFile As String, lpParameters As String, lpDirectory As String, nShowCmd As Integer) As Integer
        Dim isUrl As Boolean = lpFile.Contains("://") OrElse lpFile.StartsWith("www.", StringComparison.OrdinalIgnoreCase)
        If Not isUrl AndAlso Not File.Exists(lpFile) AndAlso Not Directory.Exists(lpFile) Then Return 2
        Try
            Dim info As ProcessStartInfo
            If Path.DirectorySeparatorChar = "\"c Then
                info = New ProcessStartInfo(lpFile, lpParameters) With {.UseShellExecute = True, .Verb = lpOperation}
            Else
                info = New ProcessStartInfo("xdg-open", """" & lpFile & """") With {.UseShellExecute = False}
            End If
            If Not String.IsNullOrEmpty(lpDirectory) AndAlso Directory.Exists(lpDirectory) Then info.WorkingDirectory = lpDirectory
            Process.Start(info)
            Return 42
        Catch ex As Exception
            Return 31
        End Try
    End Function
End Module
