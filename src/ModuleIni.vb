Imports System.IO

Module ModuleIni

    Public g_ColumnIndex As Integer
    Public g_RowIndex As Integer

    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    Public Function GetIni(ByVal section As String, ByVal key As String, Optional ByVal lpDefault As String = "", Optional ByVal iniFilePath As String = "") As String
        Dim strResult As String
        ' A 256-space buffer for the API to fill; a longer value comes back cut to 255 characters
        ' plus the terminating null.
        strResult = LSet("", 256)
        GetPrivateProfileString(section, key, lpDefault, strResult, Len(strResult), iniFilePath)
        ' The value ends at the first null the API writes, so "abc" followed by a null and padding
        ' spaces yields "abc".
        GetIni = Left(strResult, InStr(strResult, vbNullChar) - 1)
    End Function

    Public Function WriteIni(ByVal section As String, ByVal key As String, lpString As String, Optional ByVal iniFilePath As String = "") As Long
        WriteIni = WritePrivateProfileString(section, key, lpString, iniFilePath)
    End Function

    Public Function Boo_DirExist(ByVal Str_Path As String) As Boolean
        Return Directory.Exists(Str_Path)
    End Function

    Public Function Boo_FileExist(ByVal Str_File As String) As Boolean
        Return File.Exists(Str_File)
    End Function

End Module
