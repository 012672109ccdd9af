Imports System.IO
Imports System.Runtime.InteropServices

' WScript.Shell (Windows Script Host の COM オブジェクト) の代役
''' <summary>
''' Stand-in for the Windows COM object "WScript.Shell" (Windows Script Host), which Linux lacks.
''' CreateObject("WScript.Shell") finds this class by its ProgId. Save writes a plain text file
''' in place of the .lnk shortcut.
''' </summary>
<ProgId("WScript.Shell")>
Public Class WshShell
    Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
        Return New WshShortcut(PathLink)
    End Function
End Class

Public Class WshShortcut
    Private strPath As String
    Public Property Description As String = ""
    Public Property TargetPath As String = ""
    Public Property Arguments As String = ""
    Public Property IconLocation As String = ""
    Public Property WorkingDirectory As String = ""

    Public Sub New(ByVal PathLink As String)
        strPath = PathLink
    End Sub

    ' ショートカットファイルを書き出す（テキスト形式）
    Public Sub Save()
        File.WriteAllLines(strPath, {"[Shortcut]", "Description=" & Description, "TargetPath=" & TargetPath,
                                     "Arguments=" & Arguments, "IconLocation=" & IconLocation, "WorkingDirectory=" & WorkingDirectory})
    End Sub
End Class
