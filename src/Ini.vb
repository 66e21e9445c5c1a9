''' <summary>
''' Reads and writes INI file values through the ANSI Windows profile functions.
''' </summary>
Module Ini
    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Dim RetStr As String
        ' The 255-space buffer caps a returned value at 254 characters.
        RetStr = Space(255)
        GetPrivateProfileString(ApName, KeyName, Defaults, RetStr, Len(RetStr), Filename)

        ' The API ends the text with a null character, so the text is cut just before it.
        GetIni = Left(RetStr, InStr(RetStr, vbNullChar) - 1)
    End Function
    Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)
        WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub
End Module
