' Holds the user-interface strings of the chosen language in public module fields and fills them
' from an INI-style text file through the Windows private-profile functions. LoadLangue picks the
' file in the language folder under the startup path, falling back to English.txt. It reads each
' string by section and numeric key through INIRead; the fields stay Nothing until it runs. The
' INIRead, INIWrite and INIDelete overloads take an explicit path on every call, so they work on
' any INI file.
Imports System.Runtime.InteropServices
Imports System.IO

Module langue


    ''' <summary>
    ''' Loaded from the [script info] section, keys Translator, flag and version.
    ''' </summary>
    Public LNG_Translator As String
    Public LNG_flag As String        ' little flag from the foreign land
    Public LNG_version As String     ' version

    ''' <summary>
    ''' Loaded from section [AUDIOHELP], keys 1 to 6, so the section name differs from the field
    ''' prefix.
    ''' </summary>
    Public LNG_HELPAUDIO_1 As String
    Public LNG_HELPAUDIO_2 As String
    Public LNG_HELPAUDIO_3 As String
    Public LNG_HELPAUDIO_4 As String
    Public LNG_HELPAUDIO_5 As String
    Public LNG_HELPAUDIO_6 As String


    ''' <summary>
    ''' Loaded from section [BITRATECONF], keys 1 to 3.
    ''' </summary>
    Public LNG_BITRATECONF_1 As String
    Public LNG_BITRATECONF_2 As String
    Public LNG_BITRATECONF_3 As String

    ''' <summary>
    ''' Loaded from section [SIZECONF], keys 1 to 8.
    ''' </summary>
    Public LNG_SIZECONF_1 As String
    Public LNG_SIZECONF_2 As String
    Public LNG_SIZECONF_3 As String
    Public LNG_SIZECONF_4 As String
    Public LNG_SIZECONF_5 As String
    Public LNG_SIZECONF_6 As String
    Public LNG_SIZECONF_7 As String
    Public LNG_SIZECONF_8 As String


    Public LNG_MAIN_1 As String
    Public LNG_MAIN_2 As String
    Public LNG_MAIN_3 As String
    Public LNG_MAIN_4 As String
    Public LNG_MAIN_5 As String
    Public LNG_MAIN_6 As String
    Public LNG_MAIN_7 As String
    Public LNG_MAIN_8 As String
    Public LNG_MAIN_9 As String
    Public LNG_MAIN_10 As String
    Public LNG_MAIN_11 As String
    Public LNG_MAIN_12 As String
    Public LNG_MAIN_13 As String
    Public LNG_MAIN_14 As String
    Public LNG_MAIN_15 As String
    Public LNG_MAIN_16 As String
    Public LNG_MAIN_17 As String
    Public LNG_MAIN_18 As String
    Public LNG_MAIN_19 As String
    Public LNG_MAIN_20 As String
    Public LNG_MAIN_21 As String
    Public LNG_MAIN_22 As String
    Public LNG_MAIN_23 As String
    Public LNG_MAIN_24 As String
    Public LNG_MAIN_25 As String
    Public LNG_MAIN_26 As String
    Public LNG_MAIN_27 As String
    Public LNG_MAIN_28 As String
    Public LNG_MAIN_29 As String
    Public LNG_MAIN_30 As String
    Public LNG_MAIN_31 As String
    Public LNG_MAIN_32 As String
    Public LNG_MAIN_33 As String
    Public LNG_MAIN_34 As String
    Public LNG_MAIN_35 As String
    Public LNG_MAIN_36 As String
    Public LNG_MAIN_37 As String
    Public LNG_MAIN_38 As String
    Public LNG_MAIN_39 As String
    Public LNG_MAIN_40 As String
    Public LNG_MAIN_41 As String
    Public LNG_MAIN_42 As String
    Public LNG_MAIN_43 As String
    Public LNG_MAIN_44 As String
    Public LNG_MAIN_45 As String
    Public LNG_MAIN_46 As String
    Public LNG_MAIN_47 As String
    Public LNG_MAIN_48 As String
    Public LNG_MAIN_49 As String
    Public LNG_MAIN_50 As String
    Public LNG_MAIN_51 As String
    Public LNG_MAIN_52 As String
    Public LNG_MAIN_53 As String
    Public LNG_MAIN_54 As String

    ''' <summary>
    ''' Loaded from section [about], keys 1 to 12.
    ''' </summary>
    Public LNG_ABOUT_1 As String
    Public LNG_ABOUT_2 As String
    Public LNG_ABOUT_3 As String
    Public LNG_ABOUT_4 As String
    Public LNG_ABOUT_5 As String
    Public LNG_ABOUT_6 As String
    Public LNG_ABOUT_7 As String
    Public LNG_ABOUT_8 As String
    Public LNG_ABOUT_9 As String
    Public LNG_ABOUT_10 As String
    Public LNG_ABOUT_11 As String
    Public LNG_ABOUT_12 As String

    Public LNG_LINKINFO_1 As String
    Public LNG_LINKINFO_2 As String
    Public LNG_LINKINFO_3 As String
    Public LNG_LINKINFO_4 As String

    Public LNG_LOGERROR_1 As String

    Public LNG_MANUALURL_1 As String
    Public LNG_MANUALURL_2 As String
    Public LNG_MANUALURL_3 As String
    Public LNG_MANUALURL_4 As String
    Public LNG_MANUALURL_5 As String
    Public LNG_MANUALURL_6 As String

    ''' <summary>
    ''' Loaded from section [NEWVERSION], keys 1 to 3.
    ''' </summary>
    Public LNG_NEWVERSION_1 As String
    Public LNG_NEWVERSION_2 As String
    Public LNG_NEWVERSION_3 As String

    Public LNG_PARAMETERS_1 As String
    Public LNG_PARAMETERS_2 As String
    Public LNG_PARAMETERS_3 As String
    Public LNG_PARAMETERS_4 As String
    Public LNG_PARAMETERS_5 As String
    Public LNG_PARAMETERS_6 As String
    Public LNG_PARAMETERS_7 As String
    Public LNG_PARAMETERS_8 As String
    Public LNG_PARAMETERS_9 As String


    Public LNG_PLUGINS_1 As String
    Public LNG_PLUGINS_2 As String
    Public LNG_PLUGINS_3 As String
    Public LNG_PLUGINS_4 As String
    Public LNG_PLUGINS_5 As String
    Public LNG_PLUGINS_6 As String
    Public LNG_PLUGINS_7 As String
    Public LNG_PLUGINS_8 As String

    Public LNG_SETTINGS_1 As String
    Public LNG_SETTINGS_2 As String
    Public LNG_SETTINGS_3 As String
    Public LNG_SETTINGS_4 As String
    Public LNG_SETTINGS_5 As String
    Public LNG_SETTINGS_6 As String
    Public LNG_SETTINGS_7 As String
    Public LNG_SETTINGS_8 As String
    Public LNG_SETTINGS_9 As String
    Public LNG_SETTINGS_10 As String
    Public LNG_SETTINGS_11 As String
    Public LNG_SETTINGS_12 As String
    Public LNG_SETTINGS_13 As String
    Public LNG_SETTINGS_14 As String
    Public LNG_SETTINGS_15 As String
    Public LNG_SETTINGS_16 As String
    Public LNG_SETTINGS_17 As String


    ''' <summary>
    ''' Loaded from section [Purchase], keys 1 to 14.
    ''' </summary>
    Public LNG_PURCHASE_1 As String
    Public LNG_PURCHASE_2 As String
    Public LNG_PURCHASE_3 As String
    Public LNG_PURCHASE_4 As String
    Public LNG_PURCHASE_5 As String
    Public LNG_PURCHASE_6 As String
    Public LNG_PURCHASE_7 As String
    Public LNG_PURCHASE_8 As String
    Public LNG_PURCHASE_9 As String
    Public LNG_PURCHASE_10 As String
    Public LNG_PURCHASE_11 As String
    Public LNG_PURCHASE_12 As String
    Public LNG_PURCHASE_13 As String
    Public LNG_PURCHASE_14 As String

    ' GetPrivateProfile functions  
    '------------------------------------------------------------------------------  
    Public Function INIRead(ByVal INIPath As [String], ByVal SectionName As [String], _
        ByVal KeyName As [String], ByVal DefaultValue As [String]) As [String]

        ' Reads into a 1024-character string; GetPrivateProfileString returns how many characters
        ' it copied, not counting the closing null, and only that many are kept. A value longer
        ' than 1023 characters is therefore truncated. A count of 0, from an empty value or from a
        ' missing key with an empty default, gives "".
        Dim RetVal As [String] = Space(1024)
        Dim Bytes As Int32 = GetPrivateProfileString(SectionName, KeyName, _
            DefaultValue, RetVal, RetVal.Length, INIPath)
        If Bytes > 0 Then
            Return RetVal.Substring(0, Bytes)
        Else
            Return ""
        End If
    End Function

    Public Function INIRead(ByVal INIPath As [String], ByVal SectionName As [String], _
        ByVal KeyName As [String]) As [String]
        ' An empty default means a missing key reads back as "".
        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function

    Public Function INIRead(ByVal INIPath As [String], _
        ByVal SectionName As [String]) As [String]
        ' A Nothing key asks the API for every key name in the section, and they come back in one
        ' string separated by null characters.
        Return INIRead(INIPath, SectionName, Nothing, "")
    End Function

    Public Function INIRead(ByVal INIPath As [String]) As [String]
        ' A Nothing section asks for every section name in the file, again separated by null
        ' characters.
        Return INIRead(INIPath, Nothing, Nothing, "")
    End Function

    ' WritePrivateProfile Functions  
    '------------------------------------------------------------------------------  

    Public Sub INIWrite(ByVal INIPath As [String], ByVal SectionName As [String], _
        ByVal KeyName As [String], ByVal TheValue As [String])
        ' The API's success flag is dropped, so a failed write goes unreported; the file, section
        ' or key is created when absent.
        WritePrivateProfileString(SectionName, KeyName, TheValue, _
            INIPath)
    End Sub

    ' WritePrivateProfile functions that remove  
    '------------------------------------------------------------------------------  
    Public Sub INIDelete(ByVal INIPath As [String], ByVal SectionName As [String], _
        ByVal KeyName As [String])
        Dim TheValue As [String] = Nothing
        ' A Nothing value removes just KeyName from the section.
        WritePrivateProfileString(SectionName, KeyName, TheValue, _
            INIPath)
    End Sub

    Public Sub INIDelete(ByVal INIPath As [String], _
        ByVal SectionName As [String])
        Dim KeyName As [String] = Nothing
        Dim TheValue As [String] = Nothing
        ' With both key and value Nothing, the whole section and all its keys are removed.
        WritePrivateProfileString(SectionName, KeyName, TheValue, _
            INIPath)
    End Sub


    '------------------------------------------------------------------------------
    ' Code to load up the ini file into the variables
    Private directory As String = System.Windows.Forms.Application.StartupPath + "\language\"

    ''' <summary>
    ''' Every field gets its own INIRead call against the same file. A key missing from that file
    ''' sets its field to "" rather than keeping the text of a previously loaded language.
    ''' </summary>
    Public Sub LoadLangue(ByVal langueName As String)


        ' directory already ends in a backslash, so the name is appended without a separator.
        Dim totalpath As String = directory + langueName
        ' langueName is appended as is, so it must carry its extension: "French.txt" gives
        ' StartupPath\language\French.txt. If English.txt is also absent, every read returns "".
        If Not File.Exists(totalpath) Then
            totalpath = directory + "English.txt"
        End If


        ' The profile API matches section and key names without regard to case, so [Script Info]
        ' in the file also matches.
        LNG_Translator = INIRead(totalpath, "script info", "Translator")
        LNG_flag = INIRead(totalpath, "script info", "flag")
        LNG_version = INIRead(totalpath, "script info", "version")

        ' The [main] reads run from key 1 to 54, so adding a LNG_MAIN field needs both a
        ' declaration above and a matching read line here.
        LNG_MAIN_1 = INIRead(totalpath, "main", "1")
        LNG_MAIN_2 = INIRead(totalpath, "main", "2")
        LNG_MAIN_3 = INIRead(totalpath, "main", "3")
        LNG_MAIN_4 = INIRead(totalpath, "main", "4")
        LNG_MAIN_5 = INIRead(totalpath, "main", "5")
        LNG_MAIN_6 = INIRead(totalpath, "main", "6")
        LNG_MAIN_7 = INIRead(totalpath, "main", "7")
        LNG_MAIN_8 = INIRead(totalpath, "main", "8")
        LNG_MAIN_9 = INIRead(totalpath, "main", "9")
        LNG_MAIN_10 = INIRead(totalpath, "main", "10")
        LNG_MAIN_11 = INIRead(totalpath, "main", "11")
        LNG_MAIN_12 = INIRead(totalpath, "main", "12")
        LNG_MAIN_13 = INIRead(totalpath, "main", "13")
        LNG_MAIN_14 = INIRead(totalpath, "main", "14")
        LNG_MAIN_15 = INIRead(totalpath, "main", "15")
        LNG_MAIN_16 = INIRead(totalpath, "main", "16")
        LNG_MAIN_17 = INIRead(totalpath, "main", "17")
        LNG_MAIN_18 = INIRead(totalpath, "main", "18")
        LNG_MAIN_19 = INIRead(totalpath, "main", "19")
        LNG_MAIN_20 = INIRead(totalpath, "main", "20")
        LNG_MAIN_21 = INIRead(totalpath, "main", "21")
        LNG_MAIN_22 = INIRead(totalpath, "main", "22")
        LNG_MAIN_23 = INIRead(totalpath, "main", "23")
        LNG_MAIN_24 = INIRead(totalpath, "main", "24")
        LNG_MAIN_25 = INIRead(totalpath, "main", "25")
        LNG_MAIN_26 = INIRead(totalpath, "main", "26")
        LNG_MAIN_27 = INIRead(totalpath, "main", "27")
        LNG_MAIN_28 = INIRead(totalpath, "main", "28")
        LNG_MAIN_29 = INIRead(totalpath, "main", "29")
        LNG_MAIN_30 = INIRead(totalpath, "main", "30")
        LNG_MAIN_31 = INIRead(totalpath, "main", "31")
        LNG_MAIN_32 = INIRead(totalpath, "main", "32")
        LNG_MAIN_33 = INIRead(totalpath, "main", "33")
        LNG_MAIN_34 = INIRead(totalpath, "main", "34")
        LNG_MAIN_35 = INIRead(totalpath, "main", "35")
        LNG_MAIN_36 = INIRead(totalpath, "main", "36")
        LNG_MAIN_37 = INIRead(totalpath, "main", "37")
        LNG_MAIN_38 = INIRead(totalpath, "main", "38")
        LNG_MAIN_39 = INIRead(totalpath, "main", "39")
        LNG_MAIN_40 = INIRead(totalpath, "main", "40")
        LNG_MAIN_41 = INIRead(totalpath, "main", "41")
        LNG_MAIN_42 = INIRead(totalpath, "main", "42")
        LNG_MAIN_43 = INIRead(totalpath, "main", "43")
        LNG_MAIN_44 = INIRead(totalpath, "main", "44")
        LNG_MAIN_45 = INIRead(totalpath, "main", "45")
        LNG_MAIN_46 = INIRead(totalpath, "main", "46")
        LNG_MAIN_47 = INIRead(totalpath, "main", "47")
        LNG_MAIN_48 = INIRead(totalpath, "main", "48")
        LNG_MAIN_49 = INIRead(totalpath, "main", "49")
        LNG_MAIN_50 = INIRead(totalpath, "main", "50")
        LNG_MAIN_51 = INIRead(totalpath, "main", "51")
        LNG_MAIN_52 = INIRead(totalpath, "main", "52")
        LNG_MAIN_53 = INIRead(totalpath, "main", "53")
        LNG_MAIN_54 = INIRead(totalpath, "main", "54")

        ' Only keys 1 to 6 are read; any further keys in [AUDIOHELP] are ignored.
        LNG_HELPAUDIO_1 = INIRead(totalpath, "AUDIOHELP", "1")
        LNG_HELPAUDIO_2 = INIRead(totalpath, "AUDIOHELP", "2")
        LNG_HELPAUDIO_3 = INIRead(totalpath, "AUDIOHELP", "3")
        LNG_HELPAUDIO_4 = INIRead(totalpath, "AUDIOHELP", "4")
        LNG_HELPAUDIO_5 = INIRead(totalpath, "AUDIOHELP", "5")
        LNG_HELPAUDIO_6 = INIRead(totalpath, "AUDIOHELP", "6")


        ' Keys beyond 3 in [BITRATECONF] are never read.
        LNG_BITRATECONF_1 = INIRead(totalpath, "BITRATECONF", "1")
        LNG_BITRATECONF_2 = INIRead(totalpath, "BITRATECONF", "2")
        LNG_BITRATECONF_3 = INIRead(totalpath, "BITRATECONF", "3")


        LNG_SIZECONF_1 = INIRead(totalpath, "SIZECONF", "1")
        LNG_SIZECONF_2 = INIRead(totalpath, "SIZECONF", "2")
        LNG_SIZECONF_3 = INIRead(totalpath, "SIZECONF", "3")
        LNG_SIZECONF_4 = INIRead(totalpath, "SIZECONF", "4")
        LNG_SIZECONF_5 = INIRead(totalpath, "SIZECONF", "5")
        LNG_SIZECONF_6 = INIRead(totalpath, "SIZECONF", "6")
        LNG_SIZECONF_7 = INIRead(totalpath, "SIZECONF", "7")
        LNG_SIZECONF_8 = INIRead(totalpath, "SIZECONF", "8")

        LNG_ABOUT_1 = INIRead(totalpath, "about", "1")
        LNG_ABOUT_2 = INIRead(totalpath, "about", "2")
        LNG_ABOUT_3 = INIRead(totalpath, "about", "3")
        LNG_ABOUT_4 = INIRead(totalpath, "about", "4")
        LNG_ABOUT_5 = INIRead(totalpath, "about", "5")
        LNG_ABOUT_6 = INIRead(totalpath, "about", "6")
        LNG_ABOUT_7 = INIRead(totalpath, "about", "7")
        LNG_ABOUT_8 = INIRead(totalpath, "about", "8")
        LNG_ABOUT_9 = INIRead(totalpath, "about", "9")
        LNG_ABOUT_10 = INIRead(totalpath, "about", "10")
        LNG_ABOUT_11 = INIRead(totalpath, "about", "11")
        LNG_ABOUT_12 = INIRead(totalpath, "about", "12")

        ' The section name is passed as "Purchase", but the case-insensitive match also accepts
        ' [PURCHASE] in the file.
        LNG_PURCHASE_1 = INIRead(totalpath, "Purchase", "1")
        LNG_PURCHASE_2 = INIRead(totalpath, "Purchase", "2")
        LNG_PURCHASE_3 = INIRead(totalpath, "Purchase", "3")
        LNG_PURCHASE_4 = INIRead(totalpath, "Purchase", "4")
        LNG_PURCHASE_5 = INIRead(totalpath, "Purchase", "5")
        LNG_PURCHASE_6 = INIRead(totalpath, "Purchase", "6")
        LNG_PURCHASE_7 = INIRead(totalpath, "Purchase", "7")
        LNG_PURCHASE_8 = INIRead(totalpath, "Purchase", "8")
        LNG_PURCHASE_9 = INIRead(totalpath, "Purchase", "9")
        LNG_PURCHASE_10 = INIRead(totalpath, "Purchase", "10")
        LNG_PURCHASE_11 = INIRead(totalpath, "Purchase", "11")
        LNG_PURCHASE_12 = INIRead(totalpath, "Purchase", "12")
        LNG_PURCHASE_13 = INIRead(totalpath, "Purchase", "13")
        LNG_PURCHASE_14 = INIRead(totalpath, "Purchase", "14")


        ' Each read stands alone, so the order of these groups need not follow the order of
        ' sections in the file.
        LNG_NEWVERSION_1 = INIRead(totalpath, "NEWVERSION", "1")
        LNG_NEWVERSION_2 = INIRead(totalpath, "NEWVERSION", "2")
        LNG_NEWVERSION_3 = INIRead(totalpath, "NEWVERSION", "3")

    End Sub
End Module
