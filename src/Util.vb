' Reads settings from INI files through the Windows kernel32 profile APIs and makes sure the
' settings folder exists. GetIniString reads an integer key named nSize from the requested section
' first, then uses it as the buffer length for reading the requested string key from the same
' file.
Imports System.IO
Imports System.Text

Public Class Util

    'IniFileを読み込む。。
    Public Declare Unicode Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntW" _
    (ByVal lpApplicationName As String, ByVal lpKeyName As String, _
    ByVal nDefault As UInteger, ByVal lpFileName As StringBuilder) As UInteger

    Public Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" _
    (ByVal lpApplicationName As String, ByVal lpKeyName As String, _
    ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, _
    ByVal nSize As UInteger, ByVal lpFileName As StringBuilder) As UInteger

    Public Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" _
    (ByVal lpApplicationName As String, ByVal lpKeyName As String, _
    ByVal lpString As String, ByVal lpFileName As StringBuilder) As Integer

    Public Shared Sub CreateSettingFolderIfNotExists()
        If Not FileIO.FileSystem.DirectoryExists(MyConst.SettingDir) Then
            FileIO.FileSystem.CreateDirectory(MyConst.SettingDir)
        End If

    End Sub

    Public Shared Function GetIniString(ByVal lpApplicationName As String, ByVal lpKeyName As String, _
      ByVal lpDefault As String, ByVal lpFileName As String) As String
        ' The nSize key sets the buffer length, so without it in the section, values up to 1024
        ' characters fit.
        Dim bufferSize As Integer = _
            Util.GetPrivateProfileInt(lpApplicationName, "nSize", 1024, New StringBuilder(lpFileName))

        Dim buf As StringBuilder = New StringBuilder(bufferSize)
        ' Passing the buffer capacity as nSize makes the API cut longer values to fit, and it
        ' returns lpDefault when the key is absent.
        Util.GetPrivateProfileString(lpApplicationName, lpKeyName, lpDefault, buf, _
            buf.Capacity, New StringBuilder(lpFileName))

        Return buf.ToString()

    End Function

End Class
