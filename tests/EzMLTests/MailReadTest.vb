Imports System.IO

''' <summary>
''' 簡易メールソフト（frmMailRead）。テスト用メールサーバー（tests/mailserver/start.sh）が動いていること。
''' メールは mail/ のテキスト（ISO-2022-JP）・HTML・添付ファイル付きの３通
''' </summary>
Public Class MailReadTest

    ''' <summary>
    ''' Test output folder; the mail server scripts and the sample mails are found relative to it.
    ''' </summary>
    Private Shared ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Run directory of the test mail server. EZML_MAIL_RUN overrides the default, and each user's
    ''' mailbox is under its mail/&lt;user&gt; folder.
    ''' </summary>
    Private Shared ReadOnly MailRun As String = If(Environment.GetEnvironmentVariable("EZML_MAIL_RUN"), "/tmp/ezml-dovecot")

    Private Shared Sub Sh(ByVal sScript As String, ParamArray args() As String)
        ' The script runs under bash, and the call blocks until it exits. Arguments are joined
        ' with single spaces and not quoted, so no argument may contain a space.
        Using p As Process = Process.Start("bash", Path.Combine(Here, "../../../mailserver/", sScript) & " " & String.Join(" ", args))
            p.WaitForExit()
        End Using
    End Sub

    'サーバーに３通置いて、アカウント1（POP3）だけにする
    Private Shared Sub Setting(ByVal sUser As String, ByVal iPort As Integer)
        Sh("adduser.sh", sUser, "pw")
        ' The mailbox is removed after the user is added and before any mail is put, so each test
        ' starts with only the sample mails.
        If Directory.Exists(MailRun & "/mail/" & sUser) Then Directory.Delete(MailRun & "/mail/" & sUser, True)
        ' The ordinal sort gives a fixed delivery order. The list checks still sort subjects
        ' themselves, because the order the server lists them in is not relied on.
        For Each f As String In Directory.GetFiles(Path.Combine(Here, "../../mail/"), "*.eml").OrderBy(Function(s) s, StringComparer.Ordinal)
            Sh("putmail.sh", sUser, f)
        Next
        ' Each test gets a fresh GUID-named settings folder, so its ini and database are kept
        ' apart from other tests.
        gAppData_Path = Path.Combine(Path.GetTempPath(), "ezml_read_" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        SaveFolderCheck(gAppData_Path & "EzML.ini")
        ' The settings are read from the new folder first, and only account 1 is overwritten
        ' afterwards, so every other field keeps what was read.
        Ini_Read(gAppData_Path & "EzML.ini")
        ID_data(1) = sUser : Name_data(1) = sUser : Pass_data(1) = "pw"
        ' IMAP 0 with SSL 0 makes account 1 a plain POP3 account on the given local port.
        Host_data(1) = "127.0.0.1" : MailPort(1) = iPort : IMAP(1) = 0 : SSL(1) = 0 : Siyou_data(1) = 0
    End Sub

    '開くとすぐ受信する（吹き出しから開いた時と同じ）
    Private Shared Function Open_Read() As frmMailRead
        Dim frm As New frmMailRead With {.OPEN_AND_MAILREAD = True}
        frm.Show()
        ' DoEvents runs the pending window messages once before the form is handed back to the
        ' test.
        Application.DoEvents()
        Return frm
    End Function

    '一覧の件名（並びはサーバー次第なので並べ替える）
    Private Shared Function Subjects(ByVal frm As frmMailRead) As String()
        Return frm.ListView.Items.Cast(Of ListViewItem).Select(Function(li) li.Text).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function

    Private Shared Function Item(ByVal frm As frmMailRead, ByVal sSubject As String) As ListViewItem
        ' First throws if no listed mail has exactly this subject, so a missing mail fails the
        ' test right here.
        Return frm.ListView.Items.Cast(Of ListViewItem).First(Function(li) li.Text = sSubject)
    End Function

    '件名で選んで本文を返す
    Private Shared Function Select_Mail(ByVal frm As frmMailRead, ByVal sSubject As String) As String
        ' Selecting the item is what loads the body into the RichTextBox, so the text is read
        ' right after selecting.
        Item(frm, sSubject).Selected = True
        Return frm.RichTextBox.Text
    End Function

    '一覧に並び、選ぶと本文が復号されて出る（POP3 の終わりの "." の行は出ない）
    <Fact>
    Public Sub Read_ListAndBody()
        Setting("mr_list", 1110)
        Using frm As frmMailRead = Open_Read()
            Assert.Equal({"HTMLのメール", "テキストのメール", "添付ファイル付き"}, Subjects(frm))
            ' TrimEnd allows the plain text body to end with line breaks, while the HTML body and
            ' the attachment mail's body must match exactly.
            Assert.Equal("こんにちは。テキストの本文です。", Select_Mail(frm, "テキストのメール").TrimEnd())
            Assert.Equal("<html><body><b>HTMLの本文</b></body></html>", Select_Mail(frm, "HTMLのメール"))
            Assert.Equal("添付ファイルを送ります。", Select_Mail(frm, "添付ファイル付き"))
            frm.Close()
        End Using
    End Sub

    'IMAP4 で受けた ISO-2022-JP のメールも本文が読める
    <Fact>
    Public Sub Read_Imap4Iso2022jp()
        Setting("mr_imap", 1143)
        ' Setting always leaves the account on POP3, so it is switched to IMAP here, before the
        ' form opens, to match the IMAP port 1143.
        IMAP(1) = 1
        Using frm As frmMailRead = Open_Read()
            Assert.Equal("こんにちは。テキストの本文です。", Select_Mail(frm, "テキストのメール").TrimEnd())
            frm.Close()
        End Using
    End Sub

    '添付ファイルはメールごとのフォルダに自身の名前で保存されて、一覧に出る
    <Fact>
    Public Sub Read_SavesAttachment()
        Setting("mr_attach", 1110)
        Using frm As frmMailRead = Open_Read()
            Select_Mail(frm, "添付ファイル付き")
            ' Selecting the mail is what saves the attachment. It goes under gTempPath's Archive
            ' folder, in a subfolder named from the Message-ID through FileNameToMail.
            Assert.Equal("attached memo", File.ReadAllText(gTempPath & "EzML_MailData/Archive/" & FileNameToMail("<attach.1@example.com>") & "/memo.txt"))
            ' ListView1 is the attachment list, which is separate from the mail list in ListView.
            Assert.Equal("memo.txt", frm.ListView1.Items(0).Text)
            frm.Close()
        End Using
    End Sub

    '受信したメールは EZML.db の既読管理に入る
    <Fact>
    Public Sub Read_WritesMessageID()
        Setting("mr_kidoku", 1110)
        Using frm As frmMailRead = Open_Read()
            frm.Close()
        End Using
        DB_Open()
        ' Opening and closing the form is enough to record the mails. The non-short-circuit And
        ' evaluates all three lookups, and each Message-ID must be present.
        Assert.True(Read_MessageID("<plain.1@example.com>") And Read_MessageID("<html.1@example.com>") And Read_MessageID("<attach.1@example.com>"))
        DB_Close()
    End Sub

    'チェックしたメールを「はい」で削除するとサーバーから消えて、読み直した一覧からも消える（残りのメールを選ぶとその本文）
    <Fact>
    Public Sub Delete_RemovesFromServer()
        Setting("mr_delete", 1110)
        ' The delete button shows a modal confirmation. The timer polls every 200 ms for that box
        ' and clicks Yes, so PerformClick can return.
        Using frm As frmMailRead = Open_Read(), tm As New Timer With {.Interval = 200}
            AddHandler tm.Tick, Sub()
                                    ' ToList copies the matching forms first, because clicking Yes
                                    ' closes a box and changes Application.OpenForms during the
                                    ' loop.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name.Contains("MessageBox")).ToList()
                                        f.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes").PerformClick()
                                    Next
                                End Sub
            tm.Start()
            Item(frm, "HTMLのメール").Checked = True
            frm.btnDelete.PerformClick()
            Assert.Equal({"テキストのメール", "添付ファイル付き"}, Subjects(frm))
            Assert.Equal("こんにちは。テキストの本文です。", Select_Mail(frm, "テキストのメール").TrimEnd())
            frm.Close()
        End Using
        ' Two files are left in the server's Maildir cur folder, which shows the deletion reached
        ' the server and not just the list.
        Assert.Equal(2, Directory.GetFiles(MailRun & "/mail/mr_delete/Maildir/cur").Length)
    End Sub

    '吹き出しを左クリック（LeftBtn = 1）して「はい」：メールソフトが EZML.EXE なら簡易メールソフトが開いて受信する
    <Fact>
    Public Sub Balloon_OpensMailRead()
        Setting("mr_balloon", 1110)
        ' With EzML.exe as the mailer, the balloon opens the built-in reader instead of starting
        ' another program.
        MailerPath(1) = Path.Combine(Here, "EzML.exe")
        ' The balloon contents and counts are set by hand, because no mail check has run in this
        ' test.
        gMailData = New List(Of String) From {"K,mr_balloon", "U,Jiro <jiro@example.com>", "0,添付ファイル付き"}
        gTotalMailCount = 3
        gMailAccount(1) = 0
        Dim answer As Action(Of Form) = Sub(f)
                                            If TypeOf f Is frmBalloonDialog Then CType(f, frmBalloonDialog).btnYes.PerformClick()
                                        End Sub
        Using drv As New FormDriver(answer), frm As New frmBalloon
            frm.Show()
            ' OnMouseUp is protected on Control, so reflection delivers a left-button release at
            ' (20, 20) with one click to the balloon.
            GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0)})
            Application.DoEvents()
            ' Single fails if the reader did not open, or if it opened more than once.
            Using read As frmMailRead = Application.OpenForms.OfType(Of frmMailRead).Single()
                Assert.Equal({"HTMLのメール", "テキストのメール", "添付ファイル付き"}, Subjects(read))
                read.Close()
            End Using
        End Using
    End Sub

    'サーバーが止まっているアカウントはログに残して飛ばし、「メールはありません。」（情報）
    <Fact>
    Public Sub Read_ServerDown()
        ' Port 1 is used so that connecting to this account fails.
        Setting("mr_down", 1)
        Using drv As New FormDriver(Nothing), frm As frmMailRead = Open_Read()
            Assert.Empty(Subjects(frm))
            Assert.Contains(gDebugLog, Function(s) s.StartsWith("ERR:サーバー名 または ポートが正しくありません。"))
            ' The FormDriver without an action only records message boxes. The single expected one
            ' is the information box shown after the failing account is skipped.
            Assert.Equal({"OK情報"}, drv.Messages)
            frm.Close()
        End Using
    End Sub
End Class
