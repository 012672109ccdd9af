' Wraps the Win32 private-profile functions so callers can read and write string and integer
' settings in one INI file, whose path is fixed at construction. Every call goes straight to the
' API, so the path is the only state kept. Reads fall back to the caller's default, and writes
' report success as a Boolean instead of throwing.
Option Explicit On
Public Class IniFile
    ' iniファイルのパス
    Private strIniFileName As String = ""

    ' オリジナルのコンストラクタ
    Public Sub New(ByVal strIniFile As String)
        ' The path is passed to the API unchanged; if it has no folder part, Windows looks for the
        ' file in the Windows directory rather than the current one.
        strIniFileName = strIniFile
    End Sub

    ' 文字列取得用
    Public Function ReadString(ByVal strAppName As String, ByVal strKeyName As String, ByVal strDefault As String) As String
        Try
            ' iniファイルから読み込んだ文字列を格納するバッファ
            Dim sb As New System.Text.StringBuilder(1024)
            ' iniファイルより読み込む
            Dim ret As Integer = GetPrivateProfileString(strAppName, strKeyName, strDefault, sb, sb.Capacity - 1, strIniFileName)
            ' 戻り値が0（失敗）か、空白を含まない長さを取得
            If ret > 0 Then
                ' ret counts the characters copied. A missing key copies the default, so a
                ' non-empty default also ends up here. Values longer than 1023 characters are cut
                ' off.
                ReadString = sb.ToString
            Else
                ' Reached when nothing was copied, for example when the key is missing and
                ' strDefault is an empty string.
                ReadString = strDefault
            End If

        Catch ex As Exception
            ReadString = strDefault

        End Try
    End Function

    ' 数値取得用
    Public Function ReadInteger(ByVal strAppName As String, ByVal strKeyName As String, ByVal intDefault As Integer) As Integer
        Try
            ' iniファイルから読み込んだ文字列を格納するバッファ
            Dim sb As New System.Text.StringBuilder(1024)
            ' iniファイルより読み込む
            Dim ret As Integer = GetPrivateProfileString(strAppName, strKeyName, CStr(intDefault), sb, sb.Capacity - 1, strIniFileName)
            ' 戻り値が0（失敗）か、空白を含まない長さを取得
            If ret > 0 Then
                ' CInt throws on text such as "abc", and the Catch turns that into intDefault;
                ' "3.6" rounds to 4.
                ReadInteger = CInt(sb.ToString)
            Else
                ReadInteger = intDefault
            End If

        Catch ex As Exception
            ReadInteger = intDefault

        End Try
    End Function

    ' 文字列書き込み用
    Public Function WriteString(ByVal strAppName As String, ByVal strKeyName As String, ByVal strSet As String) As Boolean
        Try
            Dim value As String = strSet
            ' Passing Nothing as strSet makes the API delete the key instead of writing it.
            Dim ret As Integer = WritePrivateProfileString(strAppName, strKeyName, value, strIniFileName)
            ' A nonzero return means success; failure comes back as False rather than an
            ' exception.
            If ret > 0 Then
                WriteString = True
            Else
                WriteString = False
            End If
        Catch ex As Exception
            WriteString = False
        End Try
    End Function

    ' 数値書き込み用
    Public Function WriteInteger(ByVal strAppName As String, ByVal strKeyName As String, ByVal intSet As Integer) As Boolean
        Try
            ' The number is stored as decimal text so that ReadInteger can parse it back with
            ' CInt.
            Dim value As String = CStr(intSet)
            Dim ret As Integer = WritePrivateProfileString(strAppName, strKeyName, value, strIniFileName)
            If ret > 0 Then
                WriteInteger = True
            Else
                WriteInteger = False
            End If
        Catch ex As Exception
            WriteInteger = False
        End Try
    End Function

    ' iniファイル読込(文字列)
    Public Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal iniFilename As String) As Integer

    ' iniファイル書込(文字列)
    Public Declare Auto Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileString" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
End Class
