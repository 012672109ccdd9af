''' <summary>
''' Tests frmMain's timed and web notices: the weekday code check, the notice timer, the version
''' comparison and the author's notice. The timer test fills SchefuleList with two entries for the
''' current minute, one with code A and one whose code is B plus today's DayOfWeek. It then fires
''' the timer's private Tick handler through reflection and expects both messages in gMailData and a
''' single balloon. The balloon tests first read settings from a missing ini, so defaults apply, and
''' each closes its balloon at the end.
''' </summary>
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

    '同じ時刻のおしらせは１つの吹き出しに両方出る
    <Fact>
    Public Sub Notices_OfOneMinute_InOneBalloon()
        Do While Now.Second >= 58        '途中で分が変わらないように
            Threading.Thread.Sleep(500)
        Loop
        Dim sNow As String = Now.ToString("HH:mm")
        Ini_Read(IO.Path.Combine(IO.Path.GetTempPath(), "none.ini"))
        modCommon.Save_NowTime = ""
        SchefuleList.Clear()
        SchefuleList.Add(New SCH With {.sTIME = sNow, .sWeek = "A", .sMessage = "朝礼"})
        ' Chr(Asc("B") + DayOfWeek) gives B on Sunday through H on Saturday, the single-day codes
        ' checked in ScheduleWeekdayRules.
        SchefuleList.Add(New SCH With {.sTIME = sNow, .sWeek = Chr(Asc("B") + Now.DayOfWeek), .sMessage = "会議"})
        Using frm As New frmMain
            frm.GetType().GetMethod("OsiraseTimer_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {Nothing, EventArgs.Empty})
        End Using
        Assert.Equal({"朝礼", "会議"}, gMailData)
        Dim balloon = Application.OpenForms.OfType(Of frmBalloon).Single()
        Assert.Equal("おしらせタイマー", balloon.Biko)
        balloon.Close()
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
        ' The notice is fetched from a local HTTP server on port 8089, and its first line must be
        ' in gMailData.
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
