Imports System.IO
Imports System.Data.SQLite

Public Class MainTest

    Private Shared Function NewAppData() As String
        ' The folder is only named here and not created, so the application sees a first start.
        Dim p As String = Path.Combine(Path.GetTempPath(), "ezml_test_" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        modCommon.gAppData_Path = p
        Return p
    End Function

    <Fact>
    Public Sub FirstStart_WritesIniDefaultsAndDatabase()
        Dim p As String = NewAppData()
        Using frm As New frmMain
            frm.Show()
            ' The main form must not stick out past the right edge of the primary screen's working
            ' area.
            Assert.True(frm.Right <= Screen.PrimaryScreen.WorkingArea.Right)
            frm.Close()
        End Using
        ' The ini and database are checked only after the form is gone. A first start must leave
        ' Kankaku at 5 and the default font name in the ini.
        Dim ini As New IniFile(p & "EzML.ini")
        Assert.Equal(5, ini.ReadInteger("UserData", "Kankaku", 0))
        Assert.Equal("MS UI Gothic", ini.ReadString("UserData", "FontName", ""))
        Using con As New SQLiteConnection("Data Source=" & p & "EZML.db")
            con.Open()
            ' A new database has an empty management table and exactly one version row.
            Using cmd As New SQLiteCommand("SELECT COUNT(*) FROM management", con)
                Assert.Equal(0L, CLng(cmd.ExecuteScalar()))
            End Using
            Using cmd As New SQLiteCommand("SELECT COUNT(*) FROM version", con)
                Assert.Equal(1L, CLng(cmd.ExecuteScalar()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub IniWriteThenRead_KeepsEverySetting()
        Dim p As String = NewAppData()
        Directory.CreateDirectory(p)
        '実行状態の変数は設定ではない
        Dim runState() As String = {"gTotalMailCount", "MailSoftOpen_Cnt", "gAppData_Path", "gTempPath", "gOS_Name", "Save_NowTime",
                                    "Renaraku_URL", "Development_Osirase_URL", "gWebURL", "gMailAccount"}
        ' Every public modCommon field of type Integer, String, Color, Integer() or String()
        ' counts as a setting unless runState lists it. A new global of these types must either
        ' round-trip through the ini or be added to runState.
        Dim fields = GetType(modCommon).GetFields().Where(Function(f) Not runState.Contains(f.Name) AndAlso
            (f.FieldType Is GetType(Integer) OrElse f.FieldType Is GetType(String) OrElse f.FieldType Is GetType(Color) OrElse
             f.FieldType Is GetType(Integer()) OrElse f.FieldType Is GetType(String()))).ToList()
        ' n gives each value its own number, so a setting written to or read from the wrong key
        ' shows as a mismatch.
        Dim n As Integer = 1
        Dim expected As New Dictionary(Of String, String)
        For Each f In fields
            If f.FieldType Is GetType(Integer()) OrElse f.FieldType Is GetType(String()) Then
                For i As Integer = 1 To 6
                    n += 1
                    ' Only indexes 1 to 6 are filled, so the arrays need at least seven slots. For
                    ' example, if an array field comes first, it gets the values 2 to 7.
                    CType(f.GetValue(Nothing), Array).SetValue(If(f.FieldType Is GetType(String()), "値" & n, CObj(n)), i)
                Next
            Else
                n += 1
                ' A Color field gets an ARGB value equal to n, and a String field gets "設定"
                ' followed by n.
                f.SetValue(Nothing, If(f.FieldType Is GetType(Color), CObj(Color.FromArgb(n)), If(f.FieldType Is GetType(String), CObj("設定" & n), CObj(n))))
            End If
            expected(f.Name) = Dump(f.GetValue(Nothing))
        Next
        Ini_Write(p & "EzML.ini")
        For Each f In fields
            ' Arrays are cleared over indexes 0 to 6, and scalars are reset to their default, so
            ' Ini_Read has to restore every value.
            If f.FieldType.IsArray Then Array.Clear(CType(f.GetValue(Nothing), Array), 0, 7) Else f.SetValue(Nothing, Nothing)
        Next
        Ini_Read(p & "EzML.ini")
        For Each f In fields
            ' The field name is put in front of both values, so a failure names the setting.
            Assert.Equal(f.Name & "=" & expected(f.Name), f.Name & "=" & Dump(f.GetValue(Nothing)))
        Next
    End Sub

    Private Shared Function Dump(v As Object) As String
        ' Arrays are compared from index 1 on, because only those slots are filled.
        If TypeOf v Is Array Then Return String.Join(",", CType(v, Array).Cast(Of Object).Skip(1))
        ' Colors are compared by their ARGB number.
        If TypeOf v Is Color Then Return CType(v, Color).ToArgb.ToString
        Return CStr(v)
    End Function

    <Fact>
    Public Sub ShiftJisByteFunctions()
        Dim s As String = "ABあいC"
        ' Bytes are counted as in Shift_JIS: A, B and C take one byte each and あ, い two each,
        ' 1+1+2+2+1 = 7.
        Assert.Equal(7, LenAnsi(s))
        Assert.Equal("あ", MidB(s, 3, 2))
        Assert.Equal("", MidB(s, 4, 2))         '途中で切れる文字は含めない
        ' A length of -1 takes the rest of the string from byte 3.
        Assert.Equal("あいC", MidB(s, 3, -1))
        ' Three bytes from the left would cut あ in half, so only AB is returned.
        Assert.Equal("AB", LeftB(s, 3))
        ' The last three bytes are bytes 5 to 7, which hold い and C.
        Assert.Equal("いC", RightB(s, 3))
    End Sub

    <Fact>
    Public Sub PassWordGate()
        ' With the flag at 1, PassWord_Check asks through frmPassWord. The driver action types the
        ' current value of typed and presses OK.
        modCommon.OpenPassWord_FG = 1
        modCommon.OpenPassWord = "ひみつ"
        Dim typed As String = ""
        Dim answer As Action(Of Form) = Sub(f)
                                            If TypeOf f Is frmPassWord Then
                                                CType(f, frmPassWord).txtPassWord.Text = typed
                                                CType(f, frmPassWord).btnOK.PerformClick()
                                            End If
                                        End Sub
        Using frm As New frmMain, drv As New FormDriver(answer)
            typed = "ちがう"
            Assert.False(frm.PassWord_Check())
            ' A wrong password shows a message containing エラー.
            Assert.Contains("エラー", String.Join("", drv.Messages))
            typed = "ひみつ"
            Assert.True(frm.PassWord_Check())
            ' With the flag back at 0, the check passes without asking.
            modCommon.OpenPassWord_FG = 0
            Assert.True(frm.PassWord_Check())
        End Using
    End Sub
End Class
