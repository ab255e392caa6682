Imports System.Net
Imports System.IO
Imports System.Runtime.InteropServices

Module stringTools

    Private Declare Ansi Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpszOp As String, ByVal lpszFile As String, ByVal lpszParams As String, ByVal lpszDir As String, ByVal FsShowCmd As Integer) As Integer
    Private Declare Ansi Function GetDesktopWindow Lib "user32" () As Integer

    ''' <summary>
    ''' Asks the web service whether the mail and key are registered. Both go into the query string
    ''' as given. Only a first response line of exactly "1" gives True. An empty body, any other
    ''' answer, or any exception gives False; that includes the WebException that GetResponse throws
    ''' for an HTTP error status.
    ''' </summary>
    Function isRegistered(ByVal mail As String, ByVal key As String) As Boolean

        Try

            isRegistered = False
            Dim buffer As String
            Dim myWebRequest As WebRequest
            Dim myWebResponse As WebResponse
            Dim myStreamReader As StreamReader

            Dim myUri As String = "http://www.symenex.example/sales/isregistered.php?soft=Android_Screencast" & _
                                "&email=" & mail & "&key=" & key

            myWebRequest = WebRequest.Create(myUri)

            myWebResponse = myWebRequest.GetResponse()

            'Use a StreamReader to read the stream from the response.
            myStreamReader = New StreamReader(myWebResponse.GetResponseStream)

            'Read the first line of the response
            buffer = myStreamReader.ReadLine()
            If buffer = "1" Then isRegistered = True

        Catch x As Exception
            isRegistered = False
        End Try
    End Function

    ''' <summary>
    ''' Strips the fifteen characters listed below rather than replacing them, so "a/b:c?.txt"
    ''' becomes "abc.txt". Dots and spaces are kept.
    ''' </summary>
    Function replaceWrongCharacters(ByVal filename As String) As String

        Dim s As String = filename

        Dim array(14) As String
        array(0) = "\"
        array(1) = "/"
        array(2) = ":"
        array(3) = "*"
        array(4) = "?"
        array(5) = Chr(34)
        array(6) = "<"
        array(7) = ">"
        array(8) = "|"
        array(9) = "#"
        array(10) = "{"
        array(11) = "}"
        array(12) = "%"
        array(13) = "~"
        array(14) = "&"

        For i As Integer = 0 To array.GetUpperBound(0)
            s = s.Replace(array(i), "")
        Next
        replaceWrongCharacters = s

    End Function

    ''' <summary>
    ''' Finds a free name by adding _1, _2 and so on before the extension. It expects a three-letter
    ''' extension, because it keeps all but the last four characters and then the last three. An
    ''' existing C:\shots\img.png yields C:\shots\img_1.png, or img_2.png if that exists too. A path
    ''' that does not exist is returned unchanged.
    ''' </summary>
    Function FindCorrectName(ByVal tempfile As String) As String

        Dim i As Integer = 1
        If File.Exists(tempfile) Then
            Dim contin As Boolean = True
            Dim tempfile2 As String = tempfile
            While contin = True
                tempfile = tempfile2.Substring(0, tempfile2.Length - 4) & "_" & i.ToString & "." & Right(tempfile2, 3)
                i = i + 1
                contin = File.Exists(tempfile)
            End While
        End If
        FindCorrectName = tempfile

    End Function

    ''' <summary>
    ''' Builds the result left to right. For each match it appends the text before the match plus
    ''' the replacement, then resumes searching after the match, so inserted text is never searched
    ''' again. For example, a%3Ab%3Ac with %3A and ":" gives a:b:c. An empty find string returns the
    ''' input unchanged.
    ''' </summary>
    Function FindAndReplace(ByVal strInString As String, ByRef strFindString As String, ByRef strReplaceString As String) As String

        Dim i As Integer
        Dim NewString As String

        If Len(strFindString) > 0 Then
            Do
                i = InStr(strInString, strFindString)
                If i > 0 Then
                    NewString = NewString & Left(strInString, i - 1) & strReplaceString
                    strInString = Mid(strInString, i + Len(strFindString))
                End If
            Loop Until i = 0
        End If

        NewString = NewString + strInString
        FindAndReplace = NewString

    End Function

    ''' <summary>
    ''' Changes the caller's variable. C:\out becomes C:\out\, a value already ending in a backslash
    ''' is left alone, and an empty string becomes a lone backslash.
    ''' </summary>
    Sub checkFormatOutputVal(ByRef value As String)
        If Right(value, 1) <> "\" Then value = value & "\"
    End Sub

    ''' <summary>
    ''' Returns the text between the StringLoop-th StringBefore and the next StringAfter. Unless
    ''' CapsSensetive is True, all three strings are lowercased first, so the result comes back
    ''' lowercased too. It returns an empty string when StringLoop is below 1, a marker is missing,
    ''' or nothing lies between the markers.
    ''' </summary>
    Function rGetString(ByVal MainString As String,
   ByVal StringBefore As String,
    ByVal StringAfter As String,
        Optional ByRef StringLoop As Short = 1,
         Optional ByRef CapsSensetive As Boolean = False) As String

        Dim strMainStart As Integer
        Dim strMainStartPlusLen As Integer
        Dim strMainEnd As Integer
        Dim strReturn As Integer


        If CapsSensetive = False Then
            MainString = LCase(MainString)
            StringBefore = LCase(StringBefore)
            StringAfter = LCase(StringAfter)
        End If

        If StringLoop < 1 Then GoTo ERR

        strMainStartPlusLen = InStr(1, MainString, StringBefore) + Len(StringBefore)

        ' InStr gives 0 when StringBefore is absent, so the sum then equals its length exactly.
        ' That is the not-found test, here and in the loop.
        If strMainStartPlusLen = Len(StringBefore) Then GoTo ERR

        If StringLoop > 1 Then
            Dim i As Short
            For i = 1 To StringLoop - 1
                ' Each search starts where the previous match ended. In <b>x</b><b>yz</b> with
                ' <b>, </b> and StringLoop 2, the first match gives 4 and the second finds 9 and
                ' gives 12. The end tag is at 14, so Mid takes 2 characters: yz.
                strMainStartPlusLen = InStr(strMainStartPlusLen, MainString, StringBefore) + Len(StringBefore)
                If strMainStartPlusLen = Len(StringBefore) Then GoTo ERR
            Next i
        End If

        strMainEnd = InStr(strMainStartPlusLen, MainString, StringAfter)
        strMainStart = strMainStartPlusLen

        strReturn = strMainEnd - strMainStart

        ' A missing StringAfter makes strMainEnd 0 and strReturn negative, and adjacent markers
        ' give 0. Both cases go to ERR.
        If strReturn < 1 Then GoTo ERR

        rGetString = Mid(MainString, strMainStart, strReturn)
        Exit Function
ERR:
        rGetString = ""
        Exit Function

    End Function

    ''' <summary>
    ''' Same steps and results as rGetString.
    ''' </summary>
    Function strExtractString(ByVal MainString As String,
     ByVal StringBefore As String,
      ByVal StringAfter As String,
           Optional ByRef StringLoop As Short = 1,
            Optional ByRef CapsSensetive As Boolean = False) As String

        Dim strMainStart As Integer
        Dim strMainStartPlusLen As Integer
        Dim strMainEnd As Integer
        Dim strReturn As Integer


        If CapsSensetive = False Then
            MainString = LCase(MainString)
            StringBefore = LCase(StringBefore)
            StringAfter = LCase(StringAfter)
        End If

        If StringLoop < 1 Then GoTo ERR

        strMainStartPlusLen = InStr(1, MainString, StringBefore) + Len(StringBefore)

        If strMainStartPlusLen = Len(StringBefore) Then GoTo ERR

        If StringLoop > 1 Then
            Dim i As Short
            For i = 1 To StringLoop - 1
                strMainStartPlusLen = InStr(strMainStartPlusLen, MainString, StringBefore) + Len(StringBefore)
                If strMainStartPlusLen = Len(StringBefore) Then GoTo ERR
            Next i
        End If

        strMainEnd = InStr(strMainStartPlusLen, MainString, StringAfter)
        strMainStart = strMainStartPlusLen

        strReturn = strMainEnd - strMainStart

        If strReturn < 1 Then GoTo ERR

        strExtractString = Mid(MainString, strMainStart, strReturn)
        Exit Function
ERR:
        strExtractString = ""
        Exit Function
    End Function

    ''' <summary>
    ''' Expects a single character. Each pass appends the text from intCharLoop up to the next
    ''' occurrence and then skips one character. Afterwards the tail after the last occurrence is
    ''' added, so a-b-c with - gives abc. With a longer strCharacter, only its first character is
    ''' dropped: a--b with -- gives a-b.
    ''' </summary>
    Function RemoveChar(ByRef strString As String, ByRef strCharacter As String) As String

        Dim intCharLoop As Short = 1
        Do While intCharLoop <= Len(strString) And Not InStr(intCharLoop, strString, strCharacter) = 0
            RemoveChar = RemoveChar & Mid(strString, intCharLoop, InStr(InStr(intCharLoop, strString, strCharacter), strString, strCharacter) - intCharLoop)
            intCharLoop = InStr(intCharLoop, strString, strCharacter) + 1
        Loop

        RemoveChar = RemoveChar & Right(strString, Len(strString) - intCharLoop + 1)

    End Function

    ''' <summary>
    ''' Decodes &amp;amp; and the percent escapes for : / ? = &amp; and %; any other escape is left
    ''' as it is. Escapes with a letter in their hex digits are listed in upper and lower case,
    ''' while %26 and %25 need only one form.
    ''' </summary>
    Function HTMLtoString(ByRef VideoSource As String) As String

        Dim strSearch As String
        Dim strReplace As String
        Dim VideoSource_Re As String
        VideoSource_Re = VideoSource

        strSearch = "&amp;"
        strReplace = "&"
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        strSearch = "%3A"
        strReplace = ":"
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        strSearch = "%2F"
        strReplace = "/"
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        strSearch = "%3F"
        strReplace = "?"
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        strSearch = "%3D"
        strReplace = "="
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        ' &amp; is decoded before %26, so %26amp; ends up as &amp; rather than &.
        strSearch = "%26"
        strReplace = "&"
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        strSearch = "%3a"
        strReplace = ":"
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        strSearch = "%2f"
        strReplace = "/"
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        strSearch = "%3f"
        strReplace = "?"
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        strSearch = "%3d"
        strReplace = "="
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        ' Last, so that a decoded "%" does not start another escape.
        strSearch = "%25"
        strReplace = "%"
        VideoSource_Re = FindAndReplace(VideoSource_Re, strSearch, strReplace)

        HTMLtoString = VideoSource_Re

    End Function

    ''' <summary>
    ''' Formats a count of seconds as hh:mm:ss. For 3725, the hour is 3725\60\60 = 1, which leaves
    ''' 125 seconds, so the minute is 2 and the second is 5: 01:02:05. The ##00 pattern pads to two
    ''' digits but allows more, so 360000 gives 100:00:00.
    ''' </summary>
    Function timeToString(ByVal val As Integer) As String

        Dim hour As Integer
        Dim minute As Integer
        Dim second As Integer

        Dim double_val As Double = val
        hour = double_val \ 60 \ 60
        double_val = val - hour * 60 * 60
        minute = double_val \ 60
        double_val = double_val - minute * 60
        second = double_val

        timeToString = Format(hour, "##00") & ":" & Format(minute, "##00") & ":" & Format(second, "##00")

    End Function


End Module
