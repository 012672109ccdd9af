Imports System.IO

Public Class frmMain

    Private WithEvents mnuStart As StartMenus
    Private mnuNewVersion As ToolStripMenuItem

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '//-------------------------------------------------------------
        '// 機能 ： 起動時
        '// 機能説明 ： 設定の読み込み、キャラクターの表示、最初のメールチェック
        '//-------------------------------------------------------------

        '保存フォルダと設定の読み込み
        Dim blnFirst As Boolean = Not File.Exists(gAppData_Path & "EzML.ini")
        SaveFolderCheck(gAppData_Path & "EzML.ini")
        Call Ini_Read(gAppData_Path & "EzML.ini")
        '初回は標準の設定を書き込む
        If blnFirst Then Call Ini_Write(gAppData_Path & "EzML.ini")
        List_Read()
        MailSoft_Read()

        'キャラクターを作業領域の右下に表示する
        Me.BackgroundImage = My.Resources.CHARA
        Me.ClientSize = Me.BackgroundImage.Size
        Me.Left = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height
        Setting_Apply()

        'メニュー
        mnuStart = New StartMenus
        mnuStart.Items.Add("メールソフト起動", My.Resources.mailsoft, AddressOf mnuMailSoft_Click)
        mnuStart.Items.Add("設定", My.Resources.SETTING, AddressOf mnuSetting_Click)
        mnuStart.Items.Add("通信レポート", My.Resources.Report, AddressOf mnuReport_Click)
        mnuStart.Items.Add(New ToolStripSeparator)
        mnuNewVersion = mnuStart.Items.Add("最新バージョンチェック", My.Resources.NEWVERSION, AddressOf mnuNewVersion_Click)
        mnuStart.Items.Add("作者からのおしらせ", My.Resources.OSIRASE, AddressOf mnuOsirase_Click)
        mnuStart.Items.Add("ヘルプ", My.Resources.HELP, AddressOf mnuHelp_Click)
        mnuStart.Items.Add("ホームページ", My.Resources.URLFile, AddressOf mnuHomePage_Click)
        mnuStart.Items.Add("バージョン情報", My.Resources.imgVersion, AddressOf mnuVersion_Click)
        mnuStart.Items.Add(New ToolStripSeparator)
        mnuStart.Items.Add("終了", My.Resources.imgEXIT, AddressOf mnuExit_Click)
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

    Private Sub MailTimer_Tick(sender As Object, e As EventArgs) Handles MailTimer.Tick
        '次回のチェック
        SetTimer(MailTimer, Kankaku * 60000, " MailTimer_Tick")
        DoubleClick_Check = False
    End Sub

    Private Sub frmMain_DoubleClick(sender As Object, e As EventArgs) Handles MyBase.DoubleClick
        'すぐにメールチェックする
        DoubleClick_Check = True
        SetTimer(MailTimer, Kankaku * 60000, " frmMain_DoubleClick")
    End Sub

#Region "おしらせタイマー"
    Private Sub OsiraseTimer_Tick(sender As Object, e As EventArgs) Handles OsiraseTimer.Tick
        '1分に1回だけ確認する
        Dim sNow As String = Now.ToString("HH:mm", DateFormat)
        If sNow = Save_NowTime Then Exit Sub
        Save_NowTime = sNow
        If chkSchedule = 1 Then Exit Sub

        For Each wSCH As SCH In SchefuleList
            If wSCH.sTIME = sNow AndAlso Youbi_Check(wSCH.sWeek, Now.DayOfWeek) Then
                gMailData = New List(Of String) From {wSCH.sMessage}
                Balloon_Show("おしらせタイマー")
                Play_Sound(OsiraseFilePath)
            End If
        Next
    End Sub

    '曜日コード（A:毎日 B～H:日～土 I:月～金 J:月～土 K:火～土 L:火～日）が当日か
    Friend Function Youbi_Check(ByVal sWeek As String, ByVal Youbi As DayOfWeek) As Boolean
        Select Case sWeek.Trim
            Case "", "A"
                Return True
            Case "B", "C", "D", "E", "F", "G", "H"
                Return Youbi = CType(Asc(sWeek.Trim) - Asc("B"), DayOfWeek)
            Case "I"
                Return DayOfWeek.Monday <= Youbi And Youbi <= DayOfWeek.Friday
            Case "J"
                Return DayOfWeek.Monday <= Youbi
            Case "K"
                Return DayOfWeek.Tuesday <= Youbi
            Case "L"
                Return DayOfWeek.Tuesday <= Youbi Or Youbi = DayOfWeek.Sunday
        End Select
        Return False
    End Function
#End Region

    '吹き出しを表示する（表示中のものは閉じる）
    Private Sub Balloon_Show(ByVal sBiko As String)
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
            If MailerPath(i).Trim = "" OrElse wColSort.Contains(MailerPath(i)) Then Continue For
            wColSort.Add(MailerPath(i))
            Try
                If UCase(Path.GetFileName(MailerPath(i))) = "EZML.EXE" Then
                    Dim frm As New frmMailRead
                    frm.Show()
                Else
                    Process.Start(MailerPath(i), MailParam(i))
                End If
                DebugLog.Add("メールソフト起動")
                DebugLog.Add(MailerPath(i))
            Catch ex As Exception
                DspMsg("メールソフトの起動に失敗しました。" & vbCrLf & MailerPath(i), "E")
            End Try
        Next
    End Sub

    Private Sub mnuSetting_Click(sender As Object, e As EventArgs)
        If PassWord_Check() = False Then Exit Sub
        Using frm As New frmSetting
            frm.ShowDialog()
        End Using
        Setting_Apply()
    End Sub

    '設定画面を開いてよいか（パスワードを使うときは一致したとき）
    Friend Function PassWord_Check() As Boolean
        If OpenPassWord_FG <> 1 Then Return True
        Dim sPassWord As String
        Using frm As New frmPassWord
            frm.ShowDialog()
            sPassWord = frm.RetPassWord
        End Using
        If sPassWord = "" Then Return False
        If sPassWord = OpenPassWord Then Return True
        DspMsg("パスワードが違います。", "E")
        Return False
    End Function

    Private Sub mnuReport_Click(sender As Object, e As EventArgs)
        '前回のメールチェックのログ
        DspMsg(String.Join(vbCrLf, gDebugLog), "I")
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
        Return New Version(sWebVersion.Trim) > My.Application.Info.Version
    End Function

    Private Sub mnuOsirase_Click(sender As Object, e As EventArgs)
        If WebURL_Check() = False Then Exit Sub
        Try
            MessageFleDownload(gWebURL & "Osirase.txt", gTempPath & "Osirase.txt")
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
        OsiraseTimer.Stop()
        MailTimer.Stop()
    End Sub
End Class
