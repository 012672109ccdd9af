Imports System.IO

''' <summary>
''' Resident character window. It loads settings, checks every account on MailTimer and reminders on
''' OsiraseTimer, and fills the shared gMailData list before each Balloon_Show.
''' </summary>
Public Class frmMain

    Private WithEvents mnuStart As StartMenus

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '//-------------------------------------------------------------
        '// 機能 ： 起動時
        '// 機能説明 ： 設定の読み込み、キャラクターの表示、最初のメールチェック
        '//-------------------------------------------------------------

        '保存フォルダと設定の読み込み
        Dim blnFirst As Boolean = Not File.Exists(gAppData_Path & "EzML.ini")
        ' blnFirst is taken before this call and Ini_Read, so it reflects whether the ini file
        ' existed before startup.
        SaveFolderCheck(gAppData_Path & "EzML.ini")
        Call Ini_Read(gAppData_Path & "EzML.ini")
        '初回は標準の設定を書き込む
        If blnFirst Then Call Ini_Write(gAppData_Path & "EzML.ini")
        List_Read()
        MailSoft_Read()

        'キャラクターを作業領域の右下に表示する
        Me.BackgroundImage = My.Resources.CHARA
        ' The window is sized to the image first, so the Width and Height used below are the
        ' image's size.
        Me.ClientSize = Me.BackgroundImage.Size
        ' Places the window at the bottom-right of the primary screen's working area, which
        ' excludes the taskbar.
        Me.Left = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height
        Setting_Apply()

        'メニュー（絵は項目の左に重ねて描かれるので、文字は空白の後から始める）
        mnuStart = New StartMenus
        mnuStart.Items.Add("　メールソフト起動", My.Resources.mailsoft, AddressOf mnuMailSoft_Click)
        mnuStart.Items.Add("　設定", My.Resources.SETTING, AddressOf mnuSetting_Click)
        mnuStart.Items.Add("　通信レポート", My.Resources.Report, AddressOf mnuReport_Click)
        mnuStart.Items.Add(New ToolStripSeparator)
        mnuStart.Items.Add("　最新バージョンチェック", My.Resources.NEWVERSION, AddressOf mnuNewVersion_Click)
        mnuStart.Items.Add("　作者からのおしらせ", My.Resources.OSIRASE, AddressOf mnuOsirase_Click)
        mnuStart.Items.Add("　ヘルプ", My.Resources.HELP, AddressOf mnuHelp_Click)
        mnuStart.Items.Add("　ホームページ", My.Resources.URLFile, AddressOf mnuHomePage_Click)
        mnuStart.Items.Add("　バージョン情報", My.Resources.imgVersion, AddressOf mnuVersion_Click)
        mnuStart.Items.Add(New ToolStripSeparator)
        mnuStart.Items.Add("　終了", My.Resources.imgEXIT, AddressOf mnuExit_Click)
        Me.ContextMenuStrip = mnuStart

        '最新バージョンがあればNewを表示する
        If NowVersionOnly = 0 AndAlso gWebURL <> "" Then
            Try
                gblnNewVersion = IsNewVersion(WebText("version.txt"))
            Catch ex As Exception
                DebugLog.Add("Error:" & ex.Message)
            End Try
        End If
        mnuStart.ShowNewBadge = gblnNewVersion

        '最初のメールチェック
        Save_NowTime = Now.ToString("HH:mm", DateFormat)
        OsiraseTimer.Start()
        ' StartMailCheck = 0 runs the first check after WaitTime seconds (for example, 10 gives
        ' 10000 ms). Otherwise the first check waits a full Kankaku minutes (for example, 5 gives
        ' 300000 ms).
        If StartMailCheck = 0 Then
            SetTimer(MailTimer, WaitTime * 1000, " frmMain_Load")
        Else
            SetTimer(MailTimer, Kankaku * 60000, " frmMain_Load")
        End If
    End Sub

    '設定を画面に反映する
    Private Sub Setting_Apply()
        Me.TopMost = (chkMostTop = 1)
        Me.Opacity = AlphaBlendValue
    End Sub

    ''' <summary>
    ''' Every tick restarts the full interval, so the short first wait from startup happens only
    ''' once.
    ''' </summary>
    Private Sub MailTimer_Tick(sender As Object, e As EventArgs) Handles MailTimer.Tick
        '次回のチェック
        SetTimer(MailTimer, Kankaku * 60000, " MailTimer_Tick")
        ' Marks this as an automatic check, so Mail_Check applies its rules for skipping the
        ' balloon.
        DoubleClick_Check = False
        Mail_Check()
    End Sub

    Private Sub frmMain_DoubleClick(sender As Object, e As EventArgs) Handles MyBase.DoubleClick
        'すぐにメールチェックする
        DoubleClick_Check = True
        ' Restarting the timer puts the next automatic check a full interval after this manual
        ' one.
        SetTimer(MailTimer, Kankaku * 60000, " frmMain_DoubleClick")
        Mail_Check()
    End Sub

#Region "メールチェック"
    'メールをチェックして吹き出しを表示する
    Private Sub Mail_Check()
        Mail_Read()

        '新しいメールがある時（ダブルクリックの時はいつも、メールがない時は新着無しでも表示する設定の時）だけ表示する
        If DoubleClick_Check = False Then
            ' With no mail, an automatic check shows nothing unless NoMailFukidasi is nonzero.
            If gTotalMailCount = 0 AndAlso NoMailFukidasi = 0 Then Exit Sub
            ' The balloon is skipped when every current Message-ID was already saved. For example,
            ' with saved {a,b}, current {a} is skipped and current {a,c} is shown.
            If gTotalMailCount > 0 AndAlso gMailMessageID.TrueForAll(Function(s) gSave_MailMessageID.Contains(s)) Then Exit Sub
        End If
        Balloon_Show("")

        '音（0:ファイル 1:読み上げ）
        If SoundOnOff = 1 Then Exit Sub
        If gTotalMailCount > 0 Then
            If rbOn = 0 Then Play_Sound(CyakusinFilePath) Else Aquest_Speech(SpeechOnMsg)
        ElseIf NoMailSound = 0 Then
            If rbOff = 0 Then Play_Sound(CyakusinFilePath2) Else Aquest_Speech(SpeechOffMsg)
        End If
    End Sub

    'すべてのアカウントのメールを調べて、吹き出しの内容を作る
    '（gMailData、gMailMessageID、gTotalMailCount、gMailKanri、gMailAccount）
    Friend Shared Sub Mail_Read()
        Dim lstData As New List(Of String)
        Dim iKidoku As Integer = 0          '表示しない既読メールの数
        Dim iNaisyo As Integer = 0          'ナイショメールの数
        ' Kept as an "HH:mm" string because Jikan_Check compares times as text.
        Dim sNow As String = Now.ToString("HH:mm", DateFormat)

        '前回のログは消す
        DebugLog.Clear()
        gMailMessageID.Clear()
        gMailKanri.Clear()
        gTotalMailCount = 0

        Try
            ' The database is opened only when this program keeps its own read marks. The Finally
            ' closes it under the same condition.
            If OriginalKidoku = 1 Then DB_Open()
            For i As Integer = 1 To 6
                ' 1 means the account has no mail. It turns 0 only after a count above zero.
                gMailAccount(i) = 1
                '一時停止、未設定、有効期間の外は調べない
                If Siyou_data(i) = 1 OrElse ID_data(i) = "" Then Continue For
                If KIKAN_CHECK(i) = 1 AndAlso Jikan_Check(KIKAN_FR(i), KIKAN_TO(i), sNow) = False Then Continue For

                ' iNaisyo is a running total over all accounts, so the difference from this value
                ' is this account's hidden count.
                Dim iNaisyoMae As Integer = iNaisyo
                Dim lstMail As List(Of String) = Account_Read(i, iKidoku, iNaisyo)
                ' Displayed mail adds two lines each. For example, 6 lines and 2 hidden mails give
                ' iCnt = 5.
                Dim iCnt As Integer = lstMail.Count \ 2 + iNaisyo - iNaisyoMae    '送信者と件名の２行で１通
                If iCnt = 0 Then Continue For
                gMailAccount(i) = 0
                gTotalMailCount += iCnt

                ' In total-only mode no lines are added per account. The total is added after the
                ' loop.
                If chkKensu = 1 AndAlso chkKensuALL = 1 Then Continue For
                lstData.Add("K," & ID_data(i))
                If chkKensu = 1 Then
                    lstData.Add(String.Format(msgNonKenmei, iCnt))
                Else
                    lstData.AddRange(lstMail)
                End If
            Next
        Catch ex As Exception
            DebugLog.Add("Error:" & ex.Message)
        Finally
            If OriginalKidoku = 1 Then DB_Close()
        End Try

        If chkKensu = 1 Then
            If chkKensuALL = 1 AndAlso gTotalMailCount > 0 Then lstData.Add(String.Format(msgNonKenmei, gTotalMailCount))
        ElseIf iNaisyo > 0 Then
            'ナイショメール（最後に表示したアカウントの下に）
            If NaisyoNoDispFG = 0 Then
                lstData.Add("他にも何通か届いています")
            Else
                lstData.Add("U," & NaisyoNoDispFG_Name & " <" & NaisyoNoDispFG_Address & ">")
                lstData.Add("0," & NaisyoNoDispFG_Subject)
            End If
        End If
        If gTotalMailCount = 0 Then lstData.Add(msgNoMail)
        If iKidoku > 0 Then lstData.Add(String.Format(msgAnyMail, iKidoku))
        ' gMailData is replaced only once the whole list is built.
        gMailData = lstData
    End Sub

    '１つのアカウントのメールを調べる（表示するメールの「U,送信者」「フラグ,件名」の行を返す）
    '迷惑メールはサーバーから削除する
    Private Shared Function Account_Read(ByVal i As Integer, ByRef iKidoku As Integer, ByRef iNaisyo As Integer) As List(Of String)
        Dim lstMail As New List(Of String)
        Dim strErr As String = ""
        Dim blnDelete As Boolean = False

        '0:POP3 1:POP3(SSL) 2:IMAP4 3:IMAP4(SSL)
        Dim SSLMode As Integer = If(IMAP(i) = 1, 2, 0) + If(SSL(i) = 1, 1, 0)
        Dim strTLSVer As String = "0,0,0,0"
        ' The flags go in the order 1.0, 1.1, 1.2, 1.3 and stay all "0" when SSL is off.
        If SSL(i) = 1 Then strTLSVer = TLS10(i) & "," & TLS11(i) & "," & TLS12(i) & "," & TLS13(i)

        Dim pop As New PopClient(ID_data(i).Trim, Host_data(i).Trim, MailPort(i), SSLMode, strTLSVer, strErr)
        Try
            If strErr = "" Then pop.Login(Name_data(i).Trim, Pass_data(i).Trim, strErr, 3)
            ' Reported errors are rethrown, so the Catch logs them with the account ID and the
            ' Finally still disposes the client.
            If strErr <> "" Then Throw New Exception(strErr)
            Dim lstNum As ArrayList = pop.GetList(strErr)
            If strErr <> "" Then Throw New Exception(strErr)

            ' Message numbers arrive as strings, and blank entries are skipped.
            For Each num As String In lstNum
                If num = "" Then Continue For
                Dim sReaded As String = ""
                ' sReaded is filled by GetMail, and "RO" marks mail that the server reports as
                ' read.
                Dim h As New MailHeader(pop.GetMail(num, sReaded, strErr))
                If strErr <> "" Then
                    DebugLog.Add("[" & ID_data(i) & "]" & strErr)
                    Continue For
                End If
                Dim sFrom As String = MailHeader.Decode(h("From:")(0))
                Dim sSubject As String = MailHeader.Decode(h("Subject:")(0))
                Dim sMessageID As String = h("Message-ID:")(0)
                ' Mail with no Message-ID gets a hash of its subject and date. This gives it a key
                ' for new-mail detection and the read database.
                If sMessageID = "" Then sMessageID = CreateMD5(sSubject & h("Date:")(0))

                '迷惑メール（件名か送信者のアドレスに迷惑リストの文字がある）はサーバーから削除する
                If meiwaku = 1 AndAlso Not (KidokuTaisyougai = 1 AndAlso sReaded = "RO") AndAlso
                    (List_Match(MeiwakuList, sSubject) OrElse List_Match(MeiwakuList, Mail_Address(sFrom))) Then
                    If meiwakuSave2File = 1 Then
                        Dim sBody As String = New Mail(pop.GetMail2(num, "", strErr)).Body.Text
                        File.AppendAllText(gAppData_Path & "Meiwaku.txt", sBody & vbCrLf, System.Text.Encoding.UTF8)
                    End If
                    ' The blnDelete flag set below makes the loop end with Del_Execute. Spam never
                    ' enters gMailMessageID, so it is never counted as new.
                    pop.Del(num, strErr)
                    DebugLog.Add("迷惑メール削除:" & sSubject)
                    blnDelete = True
                    Continue For
                End If

                '既読（サーバーで既読、このソフトで既読にした）
                Dim blnDB As Boolean = (OriginalKidoku = 1 AndAlso Read_MessageID(sMessageID))
                ' Read mail is only counted. It is not shown and not added to gMailMessageID.
                If Kidoku_Mail = 1 AndAlso (sReaded = "RO" OrElse blnDB) Then
                    iKidoku += 1
                    Continue For
                End If

                'ナイショメール（0:秘密リストの送信者 1:それ以外）
                If List_Match(HimituList, sFrom) = (NaisyoFG = 0) Then
                    If NaisyoNoDispFG = 1 Then Continue For
                    iNaisyo += 1
                Else
                    '1:既読 2:メーリングリスト 8:このソフトで既読
                    Dim iFlag As Integer = If(sReaded = "RO", 1, 0) Or If(blnDB, 8, 0) Or
                        If(List_Match(MailingList, Mail_Address(MailHeader.Decode(h("Reply-To:")(0)))), 2, 0)
                    lstMail.Add("U," & sFrom)
                    lstMail.Add(Hex(iFlag) & "," & sSubject)
                End If
                ' Both shown and hidden mail are recorded, so either one can make the next check
                ' count as new.
                gMailMessageID.Add(sMessageID)
                gMailKanri.Add(New MKNR With {.sMessageID = sMessageID, .sYYYYMMDD = Now.ToString("yyyyMMdd", DateFormat), .sStatus = sReaded})
            Next

            If blnDelete Then pop.Del_Execute(strErr)
            pop.Close(strErr)
        Catch ex As Exception
            DebugLog.Add("[" & ID_data(i) & "]" & ex.Message)
        Finally
            ' Runs whether or not the session ended normally.
            pop.Dispose()
        End Try
        Return lstMail
    End Function

    '文字列にリストのどれかが含まれるか（大文字小文字は区別しない）
    Private Shared Function List_Match(ByVal lst As List(Of String), ByVal s As String) As Boolean
        ' Entries are trimmed and blank ones ignored. Matching is by substring without regard to
        ' case, so "spam" matches "SPAM offer".
        Return lst.Exists(Function(w) w.Trim <> "" AndAlso InStr(s, w.Trim, CompareMethod.Text) > 0)
    End Function

    'メールアドレスだけ取り出す（<>の中、なければ全体）
    Private Shared Function Mail_Address(ByVal s As String) As String
        Dim kakkoInt As Integer = InStr(s, "<")
        ' Takes the text from the first "<" and removes the angle brackets. For example, "Name
        ' <addr>" gives "addr".
        If kakkoInt > 0 Then s = Mid(s, kakkoInt).Replace("<", "").Replace(">", "")
        Return s.Trim
    End Function

    '有効期間の中か（開始より終了が前の時は日をまたぐ）
    Private Shared Function Jikan_Check(ByVal sFR As String, ByVal sTO As String, ByVal sNow As String) As Boolean
        ' Zero-padded "HH:mm" strings sort in time order. A range of 09:00–17:00 accepts "12:30".
        If sFR <= sTO Then Return sFR <= sNow AndAlso sNow <= sTO
        ' A wrapped range of 22:00–06:00 accepts "23:30" and "05:00" and rejects "07:00".
        Return sFR <= sNow OrElse sNow <= sTO
    End Function
#End Region

#Region "おしらせタイマー"
    Private Sub OsiraseTimer_Tick(sender As Object, e As EventArgs) Handles OsiraseTimer.Tick
        '1分に1回だけ確認する
        Dim sNow As String = Now.ToString("HH:mm", DateFormat)
        ' The timer may tick several times a minute, so only the first tick in a new minute goes
        ' on.
        If sNow = Save_NowTime Then Exit Sub
        Save_NowTime = sNow
        ' chkSchedule = 1 turns reminders off, but Save_NowTime is still updated above.
        If chkSchedule = 1 Then Exit Sub

        '同じ時刻のおしらせは１つの吹き出しに１行ずつ
        Dim lstData As New List(Of String)
        For Each wSCH As SCH In SchefuleList
            If wSCH.sTIME = sNow AndAlso Youbi_Check(wSCH.sWeek, Now.DayOfWeek) Then lstData.Add(wSCH.sMessage)
        Next
        If lstData.Count = 0 Then Exit Sub
        ' Reminders reuse gMailData, replacing the last mail check's lines.
        gMailData = lstData
        Balloon_Show("おしらせタイマー")
        Play_Sound(OsiraseFilePath)
    End Sub

    '曜日コード（A:毎日 B～H:日～土 I:月～金 J:月～土 K:火～土 L:火～日）が当日か
    Friend Function Youbi_Check(ByVal sWeek As String, ByVal Youbi As DayOfWeek) As Boolean
        Select Case sWeek.Trim
            ' A blank code counts as every day.
            Case "", "A"
                Return True
            Case "B", "C", "D", "E", "F", "G", "H"
                ' B–H map to DayOfWeek 0–6. For example, "D" gives 2, which is Tuesday.
                Return Youbi = CType(Asc(sWeek.Trim) - Asc("B"), DayOfWeek)
            Case "I"
                Return DayOfWeek.Monday <= Youbi And Youbi <= DayOfWeek.Friday
            Case "J"
                ' Sunday is 0, so Monday and later means Monday to Saturday.
                Return DayOfWeek.Monday <= Youbi
            Case "K"
                Return DayOfWeek.Tuesday <= Youbi
            Case "L"
                Return DayOfWeek.Tuesday <= Youbi Or Youbi = DayOfWeek.Sunday
        End Select
        ' Any unknown code never matches.
        Return False
    End Function
#End Region

    '吹き出しを表示する（表示中のものは閉じる）
    Private Sub Balloon_Show(ByVal sBiko As String)
        ' Closes every open balloon first, so only the new one stays on screen.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frmBalloon Then
                CType(f, frmBalloon).CommandClose()
            End If
        Next
        Dim frm As New frmBalloon
        frm.Biko = sBiko
        frm.Show()
    End Sub

#Region "メニュー"
    Private Sub mnuMailSoft_Click(sender As Object, e As EventArgs)
        'アカウントに設定されたメールソフトを起動する（同じソフトは１回だけ）
        Dim wColSort As New List(Of String)
        For i As Integer = 1 To 6
            ' Repeats are detected by the exact path text, so the same path in different letter
            ' case starts twice.
            If MailerPath(i).Trim = "" OrElse wColSort.Contains(MailerPath(i)) Then Continue For
            wColSort.Add(MailerPath(i))
            Try
                ' EZML.EXE, in any letter case, opens frmMailRead in this program instead of
                ' starting a process. An open instance is reused.
                If UCase(Path.GetFileName(MailerPath(i))) = "EZML.EXE" Then
                    '開いている簡易メールソフトは前に出すだけ
                    Dim frm As frmMailRead = If(Application.OpenForms.OfType(Of frmMailRead).FirstOrDefault(), New frmMailRead)
                    frm.Show()
                    frm.BringToFront()
                Else
                    Process.Start(MailerPath(i), MailParam(i))
                End If
                DebugLog.Add("メールソフト起動")
                DebugLog.Add(MailerPath(i))
            Catch ex As Exception
                ' A failure is reported for that path only, and the loop goes on to the remaining
                ' accounts.
                DspMsg("メールソフトの起動に失敗しました。" & vbCrLf & MailerPath(i), "E")
            End Try
        Next
    End Sub

    Private Sub mnuSetting_Click(sender As Object, e As EventArgs)
        If PassWord_Check() = False Then Exit Sub
        Using frm As New frmSetting
            frm.ShowDialog()
        End Using
        ' Runs after every close of the dialog, whether settings were saved or not.
        Setting_Apply()
    End Sub

    '設定画面を開いてよいか（パスワードを使うときは一致したとき）
    Friend Function PassWord_Check() As Boolean
        ' Only OpenPassWord_FG = 1 asks for a password.
        If OpenPassWord_FG <> 1 Then Return True
        Dim sPassWord As String
        Using frm As New frmPassWord
            frm.ShowDialog()
            sPassWord = frm.RetPassWord
        End Using
        ' An empty entry is treated like Cancel and gives no error message.
        If sPassWord = "" Then Return False
        If sPassWord = OpenPassWord Then Return True
        DspMsg("パスワードが違います。", "E")
        Return False
    End Function

    Private Sub mnuReport_Click(sender As Object, e As EventArgs)
        '前回のメールチェックのログ（長くても読めるようにスクロールできる画面で）
        Using frm As New Form With {.Text = "通信レポート", .Size = New Size(600, 400), .StartPosition = FormStartPosition.CenterScreen}
            Dim btnClose As New Button With {.Text = "閉じる", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            ' Shows the gDebugLog lines joined with CRLF, unwrapped, with both scroll bars.
            frm.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False,
                                               .Dock = DockStyle.Fill, .Text = String.Join(vbCrLf, gDebugLog)})
            frm.Controls.Add(btnClose)
            ' Enter closes the report through the button's DialogResult.
            frm.AcceptButton = btnClose
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuVersion_Click(sender As Object, e As EventArgs)
        DspMsg("Ez-MailChecker" & vbCrLf & "Version " & My.Application.Info.Version.ToString, "I")
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs)
        Stop_Sound()
        Me.Close()
    End Sub

    Private Sub mnuNewVersion_Click(sender As Object, e As EventArgs)
        If WebURL_Check() = False Then Exit Sub
        Try
            ' A failure here shows a message and leaves the badge as it was.
            gblnNewVersion = IsNewVersion(WebText("version.txt"))
        Catch ex As Exception
            DspMsg("最新バージョンの確認に失敗しました。" & vbCrLf & ex.Message, "E")
            Exit Sub
        End Try
        mnuStart.ShowNewBadge = gblnNewVersion
        If gblnNewVersion Then
            DspMsg("新しいバージョンがあります。ホームページからダウンロードして下さい。", "I")
        Else
            DspMsg("最新バージョンです。", "I")
        End If
    End Sub

    '公開されているバージョンが今のバージョンより新しいか
    Friend Function IsNewVersion(ByVal sWebVersion As String) As Boolean
        ' Version compares each part as a number, so "1.10" is newer than "1.9". Text that does
        ' not parse throws to the caller's Catch.
        Return New Version(sWebVersion.Trim) > My.Application.Info.Version
    End Function

    Private Sub mnuOsirase_Click(sender As Object, e As EventArgs)
        If WebURL_Check() = False Then Exit Sub
        Try
            MessageFleDownload(gWebURL & "Osirase.txt", gTempPath & "Osirase.txt")
            ' The downloaded file is read as Shift_JIS. The balloon is shown only when download
            ' and read both succeed.
            gMailData = New List(Of String)(File.ReadAllLines(gTempPath & "Osirase.txt", System.Text.Encoding.GetEncoding("shift_jis")))
            File.Delete(gTempPath & "Osirase.txt")
        Catch ex As Exception
            DspMsg("おしらせの取得に失敗しました。" & vbCrLf & ex.Message, "E")
            Exit Sub
        End Try
        Balloon_Show("作者からのおしらせ")
    End Sub

    Private Sub mnuHelp_Click(sender As Object, e As EventArgs)
        If WebURL_Check() = False Then Exit Sub
        WebPage_Open(gWebURL & "help.html")
    End Sub

    Private Sub mnuHomePage_Click(sender As Object, e As EventArgs)
        If WebURL_Check() = False Then Exit Sub
        WebPage_Open(gWebURL & "index.html")
    End Sub
#End Region

#Region "ホームページ"
    'ホームページを使えるか（現バージョンのみのとき、アドレスがないときは使えない）
    Private Function WebURL_Check() As Boolean
        ' Gates every web feature, so all web menu items show the same messages.
        If NowVersionOnly = 1 Then
            DspMsg("現バージョンのみ使う設定になっています。", "I")
            Return False
        End If
        If gWebURL = "" Then
            DspMsg("ホームページのアドレスが設定されていません。", "I")
            Return False
        End If
        Return True
    End Function

    'ホームページのテキストファイルを読む
    Private Function WebText(ByVal sFile As String) As String
        Using wc As New System.Net.WebClient
            ' The file name is appended directly to gWebURL, so the address needs its trailing
            ' "/".
            Return wc.DownloadString(gWebURL & sFile)
        End Using
    End Function

    Private Sub WebPage_Open(ByVal sURL As String)
        Try
            Process.Start(sURL)
            DebugLog.Add("Open:" & sURL)
        Catch ex As Exception
            DspMsg("ページを開けませんでした。" & vbCrLf & sURL, "E")
        End Try
    End Sub
#End Region

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Stopping both timers keeps ticks from running while the form shuts down.
        OsiraseTimer.Stop()
        MailTimer.Stop()
    End Sub
End Class
