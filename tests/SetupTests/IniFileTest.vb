Imports System.IO
Imports System.Text

Public Class IniFileTest
    ' Windows の規則：キーが無ければ既定値、大小文字を区別しない、Nothing で削除、ファイルは Shift_JIS
    <Fact>
    Public Sub ReadWriteRules()
        ' A unique file in the temp folder, deleted in Finally even when an assertion fails.
        Dim iniPath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini")
        Try
            Dim ini As New IniFile(iniPath)
            Assert.True(ini.WriteString("UserData", "FontName", "ＭＳ ゴシック"))
            Assert.True(ini.WriteInteger("UserData", "Kankaku", 5))

            ' Section and key names are looked up ignoring case.
            Assert.Equal("ＭＳ ゴシック", ini.ReadString("userdata", "FONTNAME", "x"))
            Assert.Equal("既定", ini.ReadString("UserData", "NoKey", "既定"))
            Assert.Equal(5, ini.ReadInteger("USERDATA", "kankaku", 0))
            ' The file is written in code page 932 (Shift_JIS), with keys in the order written and
            ' CRLF line ends.
            Assert.Equal("[UserData]" & vbCrLf & "FontName=ＭＳ ゴシック" & vbCrLf & "Kankaku=5" & vbCrLf,
                         File.ReadAllText(iniPath, Encoding.GetEncoding(932)))

            ' Mono は Declare の文字列を書き戻すとき Nothing で例外になり False が返るが、キーは消えている
            ini.WriteString("UserData", "FontName", Nothing)
            Assert.Equal("消えた", ini.ReadString("UserData", "FontName", "消えた"))
            ' Only that one key is removed; Kankaku stays in the section.
            Assert.Equal(5, ini.ReadInteger("UserData", "Kankaku", 0))
        Finally
            File.Delete(iniPath)
        End Try
    End Sub
End Class
