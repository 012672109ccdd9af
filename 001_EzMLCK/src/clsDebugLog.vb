' Collects debug messages in a list owned by the caller and, when the global DebugLogOutput flag
' is 1, also appends each one with a timestamp to Log.txt in a fixed folder. Clear empties both
' the file and the list.
Option Explicit On
Option Strict Off

Public Class clsDebugLog

    ''' <summary>
    ''' The path ends with a backslash because the file name is joined by plain string
    ''' concatenation.
    ''' </summary>
    Private LogPath As String = "C:\EzMailCheckerLog\"
    Private gLogRef As List(Of String)

    ''' <summary>
    ''' Keeps a reference to the caller's list, so entries added here show up in that list.
    ''' </summary>
    Sub New(ByRef externalLog As List(Of String))
        Me.gLogRef = externalLog
    End Sub
    Public Sub Add(ByVal message As String)

        If DebugLogOutput = 1 Then
            'フォルダ存在チェック
            If Not System.IO.Directory.Exists(LogPath) Then
                Call System.IO.Directory.CreateDirectory(LogPath)
            End If
            ' Line breaks are removed so each message fills exactly one line in the file; the list
            ' also receives this stripped text, without the timestamp.
            message = Replace(message, vbCr, "")
            message = Replace(message, vbLf, "")

            'ファイルに１行追記
            Using sw As New System.IO.StreamWriter(LogPath & "Log.txt", True, System.Text.Encoding.GetEncoding("UTF-8"))
                sw.WriteLine(Now.ToString("yyyyMMddHHmmss") & " " & message)
            End Using
        End If
        gLogRef.Add(message)
    End Sub
    Public Sub Clear()
        'ログファイル削除
        If DebugLogOutput = 1 Then
            'フォルダ存在チェック
            If Not System.IO.Directory.Exists(LogPath) Then
                Call System.IO.Directory.CreateDirectory(LogPath)
            End If
            If System.IO.File.Exists(LogPath & "Log.txt") = True Then
                System.IO.File.Delete(LogPath & "Log.txt")
            End If
        End If
        gLogRef.Clear()
    End Sub

End Class
