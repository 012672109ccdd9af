Public Class NoticeWebTest

    <Fact>
    Public Sub ScheduleWeekdayRules()
        Using frm As New frmMain
            Assert.True(frm.Youbi_Check("A    ", DayOfWeek.Sunday))
            Assert.True(frm.Youbi_Check("B", DayOfWeek.Sunday))
            Assert.False(frm.Youbi_Check("B", DayOfWeek.Monday))
            Assert.True(frm.Youbi_Check("H", DayOfWeek.Saturday))
            Assert.False(frm.Youbi_Check("I", DayOfWeek.Saturday))
            Assert.True(frm.Youbi_Check("J", DayOfWeek.Saturday))
            Assert.False(frm.Youbi_Check("K", DayOfWeek.Monday))
            Assert.True(frm.Youbi_Check("L", DayOfWeek.Sunday))
            Assert.False(frm.Youbi_Check("L", DayOfWeek.Monday))
        End Using
    End Sub

    <Fact>
    Public Sub VersionComparison()
        Using frm As New frmMain
            Assert.True(frm.IsNewVersion("1.1.0.0" & vbCrLf))
            Assert.False(frm.IsNewVersion(My.Application.Info.Version.ToString))
        End Using
    End Sub

    <Fact>
    Public Sub AuthorNoticeFromLocalServer()
        Ini_Read(IO.Path.Combine(IO.Path.GetTempPath(), "none.ini"))
        modCommon.gWebURL = "http://127.0.0.1:8089/"
        Using frm As New frmMain, drv As New FormDriver(Nothing)
            frm.GetType().GetMethod("mnuOsirase_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {Nothing, EventArgs.Empty})
        End Using
        Assert.StartsWith("EzML の新しいバージョン", gMailData(0))
        Dim balloon = Application.OpenForms.OfType(Of frmBalloon).Single()
        Assert.Equal("作者からのおしらせ", balloon.Biko)
        balloon.Close()
    End Sub
End Class
