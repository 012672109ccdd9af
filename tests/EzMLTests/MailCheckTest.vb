Imports System.IO

''' <summary>
''' メールチェック（frmMain.Mail_Read）。テスト用メールサーバー（tests/mailserver/start.sh）が動いていること
''' </summary>
Public Class MailCheckTest

    ''' <summary>
    ''' The path climbs three levels from the test binaries and ends in a separator, so Sh appends
    ''' script names directly.
    ''' </summary>
    Private Shared ReadOnly MailServer As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../mailserver/")
    ''' <summary>
    ''' EZML_MAIL_RUN overrides the server's run folder; Server_Mail and Server_Seen reach mailboxes
    ''' at mail/&lt;user&gt;/Maildir under it.
    ''' </summary>
    Private Shared ReadOnly MailRun As String = If(Environment.GetEnvironmentVariable("EZML_MAIL_RUN"), "/tmp/ezml-dovecot")

    'サーバーのユーザーを作り直してメールを置く
    Private Shared Sub Server_Mail(ByVal sUser As String, ByVal sPass As String, ParamArray mails() As String)
        Sh("adduser.sh", sUser, sPass)
        ' After adduser.sh, the user's mail folder is wiped so the mailbox holds only the given
        ' mails; with none, as for chk_bad, it stays empty.
        If Directory.Exists(MailRun & "/mail/" & sUser) Then Directory.Delete(MailRun & "/mail/" & sUser, True)
        For Each m As String In mails
            Dim f As String = Path.GetTempFileName()
            ' Mail_Text joins lines with LF, and this turns them into the CRLF line endings of the
            ' mail format.
            File.WriteAllText(f, m.Replace(vbLf, vbCrLf))
            Sh("putmail.sh", sUser, f)
            File.Delete(f)
        Next
    End Sub

    'IMAP4 で既読（\Seen）にする
    Private Shared Sub Server_Seen(ByVal sUser As String, ByVal sID As String)
        ' First throws when no mail in new/ holds the Message-ID; the move to cur/ with the
        ' Maildir suffix :2,S sets the Seen flag.
        Dim f As String = Directory.GetFiles(MailRun & "/mail/" & sUser & "/Maildir/new/").First(Function(s) File.ReadAllText(s).Contains("<" & sID & "@"))
        File.Move(f, MailRun & "/mail/" & sUser & "/Maildir/cur/" & Path.GetFileName(f) & ":2,S")
    End Sub

    Private Shared Sub Sh(ByVal sScript As String, ParamArray args() As String)
        ' Waiting makes each script finish before the next step relies on its result.
        Using p As Process = Process.Start("bash", MailServer & sScript & " " & String.Join(" ", args))
            p.WaitForExit()
        End Using
    End Sub

    'From と件名（encoded-word で）
    Private Shared Function Mail_Text(ByVal sFrom As String, ByVal sSubject As String, ByVal sID As String, Optional ByVal sExtra As String = "") As String
        ' sExtra must end in vbLf, as the callers' headers do, because it sits just before
        ' Content-Type; the body "body <ID>" is what Meiwaku_Deleted looks for in Meiwaku.txt.
        Return "From: " & sFrom & vbLf & "To: test@example.com" & vbLf & "Subject: " & sSubject & vbLf &
               "Message-ID: <" & sID & "@example.com>" & vbLf & "Date: Mon, 15 Dec 2025 10:00:00 +0900" & vbLf &
               sExtra & "Content-Type: text/plain; charset=UTF-8" & vbLf & vbLf & "body " & sID & vbLf
    End Function

    ''' <summary>
    ''' Encoded-word senders and subjects make the asserts check that Mail_Read decodes them to the
    ''' texts in the trailing comments.
    ''' </summary>
    Private Const YAMADA As String = "=?ISO-2022-JP?B?GyRCOzNFREJATzobKEI=?= <yamada@example.com>"     '山田太郎
    Private Const KAIGI As String = "=?ISO-2022-JP?B?GyRCMnE1RCROJCpDTiRpJDsbKEI=?="                    '会議のお知らせ
    Private Const UTF8 As String = "=?UTF-8?B?VVRGLTjjga7ku7blkI3jg4bjgrnjg4g=?="                       'UTF-8の件名テスト

    '設定を標準にして、アカウント1～2を置く（アカウント: ユーザー, IMAP, SSL, ポート）
    Private Shared Function Setting(ParamArray acc()() As Object) As String
        ' A new GUID-named folder on each call keeps the settings file and other files under
        ' gAppData_Path apart between tests.
        Dim p As String = Path.Combine(Path.GetTempPath(), "ezml_check_" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        modCommon.gAppData_Path = p
        SaveFolderCheck(p & "EzML.ini")
        Ini_Read(p & "EzML.ini")
        ' Clearing the lists after Ini_Read starts each test with them empty, so entries added by
        ' one test do not carry into the next.
        For Each lst In {MeiwakuList, HimituList, MailingList}
            lst.Clear()
        Next
        ' Accounts fill slots from 1, so Setting(POP, IMAPS) puts chk_pop in slot 1 and chk_imap
        ' in slot 2; the name equals the user, which gives lines such as "K,chk_pop".
        For i As Integer = 1 To acc.Length
            ID_data(i) = acc(i - 1)(0)
            Name_data(i) = acc(i - 1)(0)
            Pass_data(i) = "pw"
            Host_data(i) = "127.0.0.1"
            IMAP(i) = acc(i - 1)(1)
            SSL(i) = acc(i - 1)(2)
            MailPort(i) = acc(i - 1)(3)
        Next
        Return p
    End Function

    ''' <summary>
    ''' The fields are user, IMAP flag, SSL flag and port, giving plain POP3 on 1110 and IMAP over
    ''' SSL on 1993.
    ''' </summary>
    Private Shared ReadOnly POP As Object() = {"chk_pop", 0, 0, 1110}
    Private Shared ReadOnly IMAPS As Object() = {"chk_imap", 1, 1, 1993}

    <Fact>
    Public Sub Pop3_Check()
        Setting(POP)
        Server_Mail("chk_pop", "pw", Mail_Text(YAMADA, KAIGI, "p1"), Mail_Text("""Suzuki"" <suzuki@example.org>", UTF8, "p2"))
        frmMain.Mail_Read()
        ' Each account adds a "K," line, then each mail adds a "U,<sender>" line and a
        ' "<mark>,<subject>" line; the marks seen here are 0 unread, 1 seen and 2 mailing list.
        Assert.Equal({"K,chk_pop", "U,山田太郎 <yamada@example.com>", "0,会議のお知らせ", "U,""Suzuki"" <suzuki@example.org>", "0,UTF-8の件名テスト"}, gMailData)
        Assert.Equal(2, gTotalMailCount)
        Assert.Equal({"<p1@example.com>", "<p2@example.com>"}, gMailMessageID)
        Assert.Equal({0, 1}, {gMailAccount(1), gMailAccount(2)})
    End Sub

    'IMAP4 SSL：既読（\Seen）とメーリングリストの印、パスワードの違うアカウントはログにエラー
    <Fact>
    Public Sub Imap4Ssl_Check()
        Setting(IMAPS, {"chk_bad", 1, 1, 1993})
        MailingList.Add("ml@example.net")
        ' Setting gives every account the password "pw", so chk_bad, created with "other", fails
        ' to log in and adds no lines to gMailData.
        Server_Mail("chk_bad", "other")
        Server_Mail("chk_imap", "pw", Mail_Text(YAMADA, KAIGI, "i1", "Reply-To: ML <ml@example.net>" & vbLf), Mail_Text(YAMADA, UTF8, "i2"))
        Server_Seen("chk_imap", "i2")

        frmMain.Mail_Read()
        Assert.Equal({"K,chk_imap", "U,山田太郎 <yamada@example.com>", "2,会議のお知らせ", "U,山田太郎 <yamada@example.com>", "1,UTF-8の件名テスト"}, gMailData)
        Assert.Contains(gDebugLog, Function(s) s.StartsWith("[chk_bad]IMAP_E2:"))
        Assert.Equal(1, gMailAccount(2))
    End Sub

    '迷惑メール：件名か送信者のアドレスが迷惑リストに当たるとサーバーから消して本文をファイルに残す（既読は対象外の設定）
    <Fact>
    Public Sub Meiwaku_Deleted()
        Dim p As String = Setting(IMAPS)
        meiwaku = 1
        meiwakuSave2File = 1
        KidokuTaisyougai = 1
        MeiwakuList.AddRange({"viagra", "bad.example"})
        ' s1 matches by subject regardless of case, s2 by sender domain, and s3 matches too but is
        ' read and excluded by KidokuTaisyougai, so only s3 and s4 are listed.
        Server_Mail("chk_imap", "pw", Mail_Text(YAMADA, "Buy VIAGRA now", "s1"), Mail_Text("x@bad.example", KAIGI, "s2"),
                    Mail_Text(YAMADA, "viagra read", "s3"), Mail_Text(YAMADA, KAIGI, "s4"))
        Server_Seen("chk_imap", "s3")
        frmMain.Mail_Read()
        Assert.Equal({"K,chk_imap", "U,山田太郎 <yamada@example.com>", "1,viagra read", "U,山田太郎 <yamada@example.com>", "0,会議のお知らせ"}, gMailData)
        Assert.Contains("body s2", File.ReadAllText(p & "Meiwaku.txt"))

        ' With the filter off, the second check counts only s3 and s4, which shows that s1 and s2
        ' were removed from the server.
        meiwaku = 0
        frmMain.Mail_Read()
        Assert.Equal(2, gTotalMailCount)
    End Sub

    '既読（サーバーの RO、EZML.db にある Message-ID）は表示せず件数だけ知らせる
    <Fact>
    Public Sub Kidoku_LeftOut()
        Setting(POP)
        Kidoku_Mail = 1
        OriginalKidoku = 1
        DB_Open()
        ' k2 counts as read through its Message-ID in the database and k1 through its Status: RO
        ' header, so only k3 is listed and the other two appear as a count.
        Write_MessageeID("<k2@example.com>")
        DB_Close()
        Server_Mail("chk_pop", "pw", Mail_Text(YAMADA, "read", "k1", "Status: RO" & vbLf), Mail_Text(YAMADA, "in db", "k2"), Mail_Text(YAMADA, KAIGI, "k3"))
        frmMain.Mail_Read()
        Assert.Equal({"K,chk_pop", "U,山田太郎 <yamada@example.com>", "0,会議のお知らせ", "既読メールが2件あります"}, gMailData)
        Assert.Equal({"<k3@example.com>"}, gMailMessageID)
    End Sub

    'ナイショメール：秘密リストの送信者は差し替えて最後に表示する
    <Fact>
    Public Sub Naisyo_Substitute()
        Setting(POP)
        HimituList.Add("boss@")
        NaisyoNoDispFG = 2
        NaisyoNoDispFG_Name = "友達"
        NaisyoNoDispFG_Address = "friend@example.com"
        NaisyoNoDispFG_Subject = "こんにちは"
        Server_Mail("chk_pop", "pw", Mail_Text("Boss <boss@example.com>", "secret", "n1"), Mail_Text(YAMADA, KAIGI, "n2"))
        frmMain.Mail_Read()
        ' n1 comes first on the server but is listed last, with the NaisyoNoDispFG values in place
        ' of its sender and subject.
        Assert.Equal({"K,chk_pop", "U,山田太郎 <yamada@example.com>", "0,会議のお知らせ", "U,友達 <friend@example.com>", "0,こんにちは"}, gMailData)
        Assert.Equal(2, gTotalMailCount)
    End Sub

    '件数だけ表示（アカウントごと、まとめて）
    <Fact>
    Public Sub Kensu_CountsOnly()
        Setting(POP, IMAPS)
        chkKensu = 1
        Server_Mail("chk_pop", "pw", Mail_Text(YAMADA, KAIGI, "c1"), Mail_Text(YAMADA, KAIGI, "c2"))
        Server_Mail("chk_imap", "pw", Mail_Text(YAMADA, KAIGI, "c3"))
        frmMain.Mail_Read()
        Assert.Equal({"K,chk_pop", "2件のメールが届いています", "K,chk_imap", "1件のメールが届いています"}, gMailData)
        ' chkKensuALL merges the counts of both accounts into one line, 2 + 1 = 3, without "K,"
        ' lines.
        chkKensuALL = 1
        frmMain.Mail_Read()
        Assert.Equal({"3件のメールが届いています"}, gMailData)
    End Sub
End Class
