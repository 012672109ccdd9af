' Copies the settings form's values into shared settings fields and files, after checking them
' first, and can export or import all settings as one bundle file. The OK and Save buttons both
' run Settei_Check, then Data_Save, then Ini_Write with the EzML.ini path. Data_Save fills the
' shared fields from the six account tabs and the general options, and rewrites the Meiwaku,
' Himitu, Schedule and Mailing list files. Export joins EzML.ini and those list files into one
' .ezml file, putting a thirty-character marker line plus the file name before each part. Import
' splits such a file back into files under gAppData_Path, then rereads the ini and the lists
' before calling Form_initialize, while Delete removes the settings folders and reloads from a
' fresh roaming path.
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports System.IO
Imports System.Text

Partial Public Class frmSetting
    Inherits System.Windows.Forms.Form

#Region "Method"
    ''' <summary>
    ''' Reads form controls and the p-prefixed colour fields, and writes shared fields and four list
    ''' files; every checkbox or yes/no option is stored as the integer 1 or 0. Both callers run
    ''' Settei_Check first, so only values that passed those checks reach here.
    ''' </summary>
    Private Sub Data_Save()
        '//-------------------------------------------------------------
        '// 機能 ： 各登録データをファイルに保存する
        '// 機能説明 ：
        '// 返り値 　：
        '//-------------------------------------------------------------

        Dim buf As String

        '> 設定ファイル内容の反映
        For wcnt As Integer = 1 To 6
            ' The account number wcnt runs from 1 to 6, while the tab index is wcnt - 1. Each
            ' control is found by its base name with the account number appended, so account 3
            ' reads "txtServer_3" and its tab is index 2.
            ID_data(wcnt) = Trim(TabControl.TabPages(wcnt - 1).Text)                                    '> アカウント名
            If Array_CheckBox("chkAccount_" & wcnt.ToString).Checked = True Then                        '> 利用するアカウント
                Siyou_data(wcnt) = 1
            Else
                Siyou_data(wcnt) = 0
            End If
            ID_data(wcnt) = Array_TextBox("txtIdentity_" & wcnt.ToString).Text                          '> 識別名
            If Array_RadioButton("rbtIMAP4_" & wcnt.ToString).Checked = True Then                       '> IMAP4を利用するチェック
                IMAP(wcnt) = 1
            Else
                IMAP(wcnt) = 0
            End If
            Host_data(wcnt) = Trim(Array_TextBox("txtServer_" & wcnt.ToString).Text)                    '> ホスト
            ' The port is stored exactly as typed, with no trimming or numeric conversion here.
            MailPort(wcnt) = Array_TextBox("txtPort_" & wcnt.ToString).Text                             '> ポート番号
            If Array_CheckBox("chkSSL_" & wcnt.ToString).Checked = True Then                            '> 利用するか否か
                SSL(wcnt) = 1
            Else
                SSL(wcnt) = 0
            End If
            If Array_CheckBox("chkTLS10_" & wcnt.ToString).Checked = True Then                          '> 利用するか否か(TLS1.0)
                TLS10(wcnt) = 1
            Else
                TLS10(wcnt) = 0
            End If
            If Array_CheckBox("chkTLS11_" & wcnt.ToString).Checked = True Then                          '> 利用するか否か(TLS1.1)
                TLS11(wcnt) = 1
            Else
                TLS11(wcnt) = 0
            End If
            If Array_CheckBox("chkTLS12_" & wcnt.ToString).Checked = True Then                          '> 利用するか否か(TLS1.2)
                TLS12(wcnt) = 1
            Else
                TLS12(wcnt) = 0
            End If
            If Array_CheckBox("chkTLS13_" & wcnt.ToString).Checked = True Then                          '> 利用するか否か(TLS1.3)
                TLS13(wcnt) = 1
            Else
                TLS13(wcnt) = 0
            End If
            Name_data(wcnt) = Trim(Array_TextBox("txtAccount_" & wcnt.ToString).Text)                   '> ユーザー名
            ' Trim removes leading and trailing spaces, so a password made only of spaces is
            ' stored as an empty string.
            Pass_data(wcnt) = Trim(Array_TextBox("txtPassWord_" & wcnt.ToString).Text)                 '> パスワード
            MailerPath(wcnt) = Array_TextBox("txtMailSoft_" & wcnt.ToString).Text                       '> 呼び出す外部プログラムのパス  
            MailParam(wcnt) = Array_TextBox("txtParameter_" & wcnt.ToString).Text                       '> 呼び出す外部プログラムのパラメータ  
            If Array_CheckBox("chkFromTo_" & wcnt.ToString).Checked = True Then                         '> 有効期間
                KIKAN_CHECK(wcnt) = 1
            Else
                KIKAN_CHECK(wcnt) = 0
            End If
            ' The "HH:mm" format keeps only the time of day in 24-hour form with leading zeros;
            ' 9:05 PM is stored as "21:05" and the date part is dropped.
            KIKAN_FR(wcnt) = Array_DTP("fromDTP_" & wcnt.ToString).Value.ToString("HH:mm")             '> 有効期間(開始)
            KIKAN_TO(wcnt) = Array_DTP("toDTP_" & wcnt.ToString).Value.ToString("HH:mm")               '> 有効期間(終了)
        Next

        Kankaku = Convert.ToInt32(nUDtInterval.Value)                                           '> チェック間隔
        ' A zero interval would mean no spacing between checks, so it becomes 5; any other value
        ' is kept as it is.
        If Kankaku = 0 Then Kankaku = 5                                                         '>  0の時には5とする  
        CyakusinFilePath = txtOnSoundPath.Text                                                  '> 新着有り時音
        SpeechOnMsg = txtOnSpeechPath.Text                                                      '> 読み上げ文字列(新着有り時)
        CyakusinFilePath2 = txtOffSoundPath.Text                                                '> 新着無し時音
        SpeechOffMsg = txtOffSpeechPath.Text                                                    '> 読み上げ文字列(新着無し時)
        ' The sense is inverted: SoundOnOff is 1 when the no-sound box is checked and 0 when it is
        ' not.
        If chkNoSound.Checked = False Then                                                      '> 無通知音
            SoundOnOff = 0
        Else
            SoundOnOff = 1
        End If
        If Me.chkNoMailNoSound.Checked = False Then                                              '> 新着無しのとき、音を鳴らさない
            NoMailSound = 0
        Else
            NoMailSound = 1
        End If
        ' rbOn is 0 when the sound-file option is chosen and 1 for the other option; rbOff below
        ' follows the same rule.
        If Me.rbtOnFile.Checked = True Then                                                     '> 新着有り音
            rbOn = 0
        Else
            rbOn = 1
        End If
        If Me.rbtOffFile.Checked = True Then                                                    '> 新着無し音
            rbOff = 0
        Else
            rbOff = 1
        End If
        If chkMailSoftOpenDialog.Checked = False Then                                           '> ダイアログを開く
            DialogMail = 0
        Else
            DialogMail = 1
        End If
        If chkFirstOpen.Checked = False Then                                                    '> 起動時にメールチェックする
            StartMailCheck = 0
        Else
            StartMailCheck = 1
        End If
        WaitTime = Me.nUDWait.Value                                                             '> 待機時間
        ' SelectedIndex is stored directly, so it is -1 when no item is selected in the combo box.
        LeftBtn = cboLeftClick.SelectedIndex                                                    '> 左クリック
        RightBtn = cboRightClick.SelectedIndex                                                  '> 右クリック
        AlphaLevel = TrackBar.Value                                                             '> 透明度
        ' Dividing by 255.0 forces floating-point maths and maps the slider onto opacity in
        ' reverse. For example, 0 gives 1.0, 51 gives 1 - 0.2 = 0.8, and 255 gives 0.0.
        AlphaBlendValue = 1.0 - AlphaLevel / 255.0                                              '> 透明度
        If Me.chkCharaTop.Checked = True Then                                                   '> 常に最前面
            chkMostTop = 1
        Else
            chkMostTop = 0
        End If
        If Me.chkKensuDisp.Checked = True Then                                                  '> 件数表示
            chkKensu = 1
        Else
            chkKensu = 0
        End If
        If Me.chkKensuAllDisp.Checked = True Then                                               '> 件数の総数を表示する
            chkKensuALL = 1
        Else
            chkKensuALL = 0
        End If
        If Me.chkNoMailFukidasi.Checked = True Then                                             '> 無通知吹出し
            NoMailFukidasi = 1
        Else
            NoMailFukidasi = 0
        End If
        If Me.chkKidoku_Mail.Checked = True Then                                                '> 既メールはメール一覧に表示しない
            Kidoku_Mail = 1
        Else
            Kidoku_Mail = 0
        End If
        If Me.chkOriginalKidoku.Checked = True Then                                             '> 本来は開封済みのメールはメール一覧に表示しない
            OriginalKidoku = 1
        Else
            OriginalKidoku = 0
        End If
        If Me.chkWClick.Checked = True Then                                                     '> ダブルクリックする秒数
            chkDblClick_Time = 1
        Else
            chkDblClick_Time = 0
        End If
        DblClick_Time = Convert.ToInt32(Me.nUPWClickTime.Value)
        ' Any value at or below 5 is raised to 5; for example, 3 becomes 5 and 8 stays 8.
        ' Settei_Check applies the same floor to the control itself.
        If DblClick_Time <= 5 Then DblClick_Time = 5
        msgNoMail = txtCyakusinNasi.Text                                                        '> メールはありません
        msgAnyMail = txtKidoku.Text                                                             '> すべて既読
        msgNonKenmei = txtKensu.Text                                                            '> 件名なし
        FontName = cboFontName.Text
        FontSize = cboFontSize.Text
        ' The balloon colours come from the p-prefixed fields rather than from a control.
        ' btnLoad_Click sets those fields after an import so that they carry the loaded colours.
        BalloomBackColor = pBalloomBackColor                                                    '> 背景色
        BalloomForeColor = pBalloomForeColor                                                    '> 文字色
        If chkOpenPassWord.Checked = True Then                                                  '> OpenPassWord利用するチェック
            OpenPassWord_FG = 1
        Else
            OpenPassWord_FG = 0
        End If
        OpenPassWord = txtOpenPassWord.Text                                                     '> OpenPassWord
        If chkNowVersionOnly.Checked = False Then                                               '> 現バージョンのみ表示する                 
            NowVersionOnly = 0
        Else
            NowVersionOnly = 1
        End If
        '> 迷惑件名
        MeiwakuList.Clear()
        ' MeiwakuList is cleared and then refilled in the same loop that writes the file, so the
        ' list in memory and Meiwaku.lst hold the same items in list box order. Passing False
        ' overwrites the file instead of appending to it.
        Dim tw As New StreamWriter(gAppData_Path & "Meiwaku.lst", False, System.Text.Encoding.GetEncoding("UTF-8"))
        ' For Each converts each list box item to String as it assigns it to buf.
        For Each buf In lstSPAM.Items
            MeiwakuList.Add(buf)
            tw.WriteLine(buf)
        Next
        tw.Close()
        If chkMeiwaku.Checked = False Then                                                      '> 迷惑メール自動処理をする
            meiwaku = 0
        Else
            meiwaku = 1
        End If
        If chkMeiwakuArchive.Checked = False Then                                               '> 迷惑メールをファイルに保存する
            meiwakuSave2File = 0
        Else
            meiwakuSave2File = 1
        End If

        If chkKidokuTaisyougai.Checked = False Then                                             '> ☆が既読の対象外
            KidokuTaisyougai = 0
        Else
            KidokuTaisyougai = 1
        End If
        '> 秘密件名
        If rbtNaisyo.Checked = True Then
            ' If neither radio button is checked, NaisyoFG keeps whatever value it already had.
            NaisyoFG = 0
        End If
        If rbtNaisyoOther.Checked = True Then
            NaisyoFG = 1
        End If
        ' The three radio buttons map to NaisyoNoDispFG values 0, 1 and 2; if none of them is
        ' checked, the previous value stays.
        If rbtOtherCount.Checked = True Then
            '賀状数と秘密
            NaisyoNoDispFG = 0
        End If
        If rbtNoOshirase.Checked = True Then
            '賀状数だけの表示
            NaisyoNoDispFG = 1
        End If
        If rbtExchange.Checked = True Then
            '別アカウントへ転送
            NaisyoNoDispFG = 2
        End If
        ' The forwarding name, address and subject are stored exactly as typed, without trimming.
        NaisyoNoDispFG_Name = txtSendMailerNaisyo.Text
        NaisyoNoDispFG_Address = txtMailAddressNaisyo.Text
        NaisyoNoDispFG_Subject = txtSubjectNaisyo.Text

        '> 秘密件名
        HimituList.Clear()
        ' Himitu.lst is rebuilt with the same pattern, so HimituList and the file always match
        ' after a save.
        Dim tw1 As New StreamWriter(gAppData_Path & "Himitu.lst", False, System.Text.Encoding.GetEncoding("UTF-8"))
        For Each buf In lstNaisyo.Items
            HimituList.Add(buf)
            tw1.WriteLine(buf)
        Next
        tw1.Close()

        '> 予定時刻
        If chkOsirase.Checked = False Then                                                       '> 設定された時刻にお知らせ
            chkSchedule = 0
        Else
            chkSchedule = 1
        End If
        '> 設定された時刻にお知らせのスケジュールリスト
        Dim SCH As SCH
        ' SchefuleList is rebuilt from the list view rows in display order; sorting happens only
        ' when the file is loaded on import.
        SchefuleList.Clear()
        Dim tw2 As New StreamWriter(gAppData_Path & "Schedule.lst", False, System.Text.Encoding.GetEncoding("UTF-8"))
        For Each itm As ListViewItem In ListViewOshirase.Items
            ' Five spaces are added before taking five characters, so a short value still fills
            ' the fixed width. For example, "9:00" becomes "9:00 " and "12:30" stays "12:30". The
            ' week comes from the item text and the message from subitem 3.
            SCH.sTIME = MidB(itm.SubItems(1).Text & "     ", 1, 5)
            SCH.sWeek = MidB(itm.Text & "     ", 1, 5)
            SCH.sMessage = itm.SubItems(3).Text
            SchefuleList.Add(SCH)
            ' Each file line is the five-character time, then the five-character week, then the
            ' message. btnLoad_Click reads this layout back from positions 1, 6 and 11. For
            ' example, "12:30" with week "ABC" and message "Hi" is written as "12:30ABC  Hi".
            tw2.WriteLine(MidB(itm.SubItems(1).Text & "     ", 1, 5) & MidB(itm.Text & "     ", 1, 5) & itm.SubItems(3).Text)
        Next
        tw2.Close()

        OsiraseFilePath = txtOshiraseMusic.Text                                                 '> お知らせ時の音
        'メーリングリストアドレス
        MailingList.Clear()
        ' Mailing.lst is rebuilt with the same pattern as the other lists.
        Dim tw3 As New StreamWriter(gAppData_Path & "Mailing.lst", False, System.Text.Encoding.GetEncoding("UTF-8"))
        For Each buf In lstMailing.Items
            MailingList.Add(buf)
            tw3.WriteLine(buf)
        Next
        tw3.Close()

        If chkLogFile.Checked = False Then
            DebugLogOutput = 0
        Else
            DebugLogOutput = 1
        End If
    End Sub
    ''' <summary>
    ''' Only stops the notification sound and closes the form. No shared field or file is written by
    ''' this path.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '//-------------------------------------------------------------
        '// 機能 ： キャンセルボタンを押されたとき
        '// 機能説明 ：
        '// 返り値 　：
        '//-------------------------------------------------------------

        Stop_Sound()                      '> 通知音を止める  
        Me.Close()
    End Sub
    ''' <summary>
    ''' Check, save fields and lists, then write the ini. Data_Save runs first so that the shared
    ''' fields hold the form's values before Ini_Write is called with the EzML.ini path.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '//-------------------------------------------------------------
        '// 機能 ： 保存ボタンを押されたとき
        '// 機能説明 ：
        '// 返り値 　：
        '//-------------------------------------------------------------

        Stop_Sound()                                    '> 通知音を止める  
        ' On a failed check the form stays open and nothing is saved, because Settei_Check has
        ' already selected the bad tab and shown the message.
        If Settei_Check() = False Then Exit Sub         '> 設定のチェック
        Data_Save()                                     '> 保存する  
        Call Ini_Write(gAppData_Path & "EzML.ini")      '> 通常設定ファイルに書き込み 
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs the same three checks for each account from 1 to 6, but only for accounts whose
    ''' chkAccount box is unchecked. The first failure selects that account's tab, shows an error
    ''' and returns False, so later accounts are not checked. On success it also raises the
    ''' double-click time control to at least 5.
    ''' </summary>
    Private Function Settei_Check() As Boolean
        '//-------------------------------------------------------------
        '// 機能 ： 設定のチェック
        '// 機能説明 ：
        '// 返り値 　：
        '//-------------------------------------------------------------

        If chkAccount_1.Checked = False Then
            ' Matches only the exact text "pop.gmail.com" together with POP3 and port text "110".
            ' A host such as "POP.gmail.com" or a port of "0110" is not caught. VB's And evaluates
            ' all three conditions.
            If txtServer_1.Text = "pop.gmail.com" And rbtPop3_1.Checked = True And txtPort_1.Text = "110" Then                                                    '> アカウント1
                TabControl.SelectTab(0)                             '> 設定タブを表示する
                Call DspMsg("Gmailの設定では、SSLにチェックを付けてください。", "E")
                Return False
            End If
            ' A password with a blank identity name is rejected. Both fields are trimmed, so an
            ' entry made only of spaces counts as blank.
            If Trim(txtPassWord_1.Text) <> "" And Trim(txtIdentity_1.Text) = "" Then
                TabControl.SelectTab(0)                             '> 設定タブを表示する
                Call DspMsg("識別名を入力して下さい。", "E")
                Return False
            End If
            If chkFromTo_1.Checked = True Then
                ' A compare result above 0 means the start is later than the end. Equal values
                ' pass, and the full DateTime values are compared.
                If DateTime.Compare(fromDTP_1.Value, toDTP_1.Value) > 0 Then
                    TabControl.SelectTab(0)                         '> 設定タブを表示する
                    Call DspMsg("指定した期間のみ稼働の期間を正しく入力して下さい。", "E")
                    Return False
                End If
            End If
        End If
        ' These are the same three checks for account 2, which lives on tab index 1; each later
        ' block moves one tab further.
        If chkAccount_2.Checked = False Then
            If txtServer_2.Text = "pop.gmail.com" And rbtPop3_2.Checked = True And txtPort_2.Text = "110" Then                                                    '> アカウント2
                TabControl.SelectTab(1)                             '> 設定タブを表示する
                Call DspMsg("Gmailの設定では、SSLにチェックを付けてください。", "E")
                Return False
            End If
            If Trim(txtPassWord_2.Text) <> "" And Trim(txtIdentity_2.Text) = "" Then
                TabControl.SelectTab(1)                             '> 設定タブを表示する
                Call DspMsg("識別名を入力して下さい。", "E")
                Return False
            End If
            If chkFromTo_2.Checked = True Then
                If DateTime.Compare(fromDTP_2.Value, toDTP_2.Value) > 0 Then
                    TabControl.SelectTab(1)                         '> 設定タブを表示する
                    Call DspMsg("指定した期間のみ稼働の期間を正しく入力して下さい。", "E")
                    Return False
                End If
            End If
        End If
        If chkAccount_3.Checked = False Then
            If txtServer_3.Text = "pop.gmail.com" And rbtPop3_3.Checked = True And txtPort_3.Text = "110" Then                                                    '> アカウント3
                TabControl.SelectTab(2)                             '> 設定タブを表示する
                Call DspMsg("Gmailの設定では、SSLにチェックを付けてください。", "E")
                Return False
            End If
            If Trim(txtPassWord_3.Text) <> "" And Trim(txtIdentity_3.Text) = "" Then
                TabControl.SelectTab(2)                             '> 設定タブを表示する
                Call DspMsg("識別名を入力して下さい。", "E")
                Return False
            End If
            If chkFromTo_3.Checked = True Then
                If DateTime.Compare(fromDTP_3.Value, toDTP_3.Value) > 0 Then
                    TabControl.SelectTab(2)                         '> 設定タブを表示する
                    Call DspMsg("指定した期間のみ稼働の期間を正しく入力して下さい。", "E")
                    Return False
                End If
            End If
        End If
        If chkAccount_4.Checked = False Then
            If txtServer_4.Text = "pop.gmail.com" And rbtPop3_4.Checked = True And txtPort_4.Text = "110" Then                                                    '> アカウント4
                TabControl.SelectTab(3)                             '> 設定タブを表示する
                Call DspMsg("Gmailの設定では、SSLにチェックを付けてください。", "E")
                Return False
            End If
            If Trim(txtPassWord_4.Text) <> "" And Trim(txtIdentity_4.Text) = "" Then
                TabControl.SelectTab(3)                             '> 設定タブを表示する
                Call DspMsg("識別名を入力して下さい。", "E")
                Return False
            End If
            If chkFromTo_4.Checked = True Then
                If DateTime.Compare(fromDTP_4.Value, toDTP_4.Value) > 0 Then
                    TabControl.SelectTab(3)                         '> 設定タブを表示する
                    Call DspMsg("指定した期間のみ稼働の期間を正しく入力して下さい。", "E")
                    Return False
                End If
            End If
        End If
        If chkAccount_5.Checked = False Then
            If txtServer_5.Text = "pop.gmail.com" And rbtPop3_5.Checked = True And txtPort_5.Text = "110" Then                                                    '> アカウント5
                TabControl.SelectTab(4)                             '> 設定タブを表示する
                Call DspMsg("Gmailの設定では、SSLにチェックを付けてください。", "E")
                Return False
            End If
            If Trim(txtPassWord_5.Text) <> "" And Trim(txtIdentity_5.Text) = "" Then
                TabControl.SelectTab(4)                             '> 設定タブを表示する
                Call DspMsg("識別名を入力して下さい。", "E")
                Return False
            End If
            If chkFromTo_5.Checked = True Then
                If DateTime.Compare(fromDTP_5.Value, toDTP_5.Value) > 0 Then
                    TabControl.SelectTab(4)                         '> 設定タブを表示する
                    Call DspMsg("指定した期間のみ稼働の期間を正しく入力して下さい。", "E")
                    Return False
                End If
            End If
        End If
        If chkAccount_6.Checked = False Then
            If txtServer_6.Text = "pop.gmail.com" And rbtPop3_6.Checked = True And txtPort_6.Text = "110" Then                                                    '> アカウント6
                TabControl.SelectTab(5)                             '> 設定タブを表示する
                Call DspMsg("Gmailの設定では、SSLにチェックを付けてください。", "E")
                Return False
            End If
            If Trim(txtPassWord_6.Text) <> "" And Trim(txtIdentity_6.Text) = "" Then
                TabControl.SelectTab(5)                             '> 設定タブを表示する
                Call DspMsg("識別名を入力して下さい。", "E")
                Return False
            End If
            If chkFromTo_6.Checked = True Then
                If DateTime.Compare(fromDTP_6.Value, toDTP_6.Value) > 0 Then
                    TabControl.SelectTab(5)                         '> 設定タブを表示する
                    Call DspMsg("指定した期間のみ稼働の期間を正しく入力して下さい。", "E")
                    Return False
                End If
            End If
        End If
        ' Raises the control itself to 5, so the form shows the same floor that Data_Save applies
        ' to DblClick_Time.
        If Me.nUPWClickTime.Value < 5 Then Me.nUPWClickTime.Value = 5
        Return True
    End Function
    ''' <summary>
    ''' Exports the settings. It first saves exactly as OK does, so the files on disk match the
    ''' form, and then copies them into one user-chosen .ezml file.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        '//-------------------------------------------------------------
        '// 機能 ： 設定内容を保存するボタンを押されたとき
        '// 機能説明 ：
        '// 返り値 　：
        '//-------------------------------------------------------------

        Dim strArray As New List(Of String)
        If Settei_Check() = False Then Exit Sub         '> 設定のチェック
        Data_Save()                                     '> 保存する  
        Call Ini_Write(gAppData_Path & "EzML.ini")      '> 通常設定ファイルに書き込み 
        '> 設定ファイルをデスクトップを開くようにする
        SaveFileDialog.FileName = "設定ファイル.ezml"
        ' The dialog opens on the current user's desktop folder.
        SaveFileDialog.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        SaveFileDialog.Filter = _
            "設定ファイル(*.ezml)|*.ezml"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.Title = "保存先のファイルを選択してください"
        SaveFileDialog.RestoreDirectory = True
        ' The user is asked before an existing file is overwritten.
        SaveFileDialog.OverwritePrompt = True
        SaveFileDialog.CheckPathExists = True
        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を取得する
            Dim strResultFileName As String = SaveFileDialog.FileName

            '> 通常設定ファイル
            If File.Exists(gAppData_Path & "EzML.ini") Then
                ' The marker is "-=" repeated fifteen times, thirty characters in all, followed by
                ' the file name. btnLoad_Click recognises a marker by its first thirty characters
                ' and takes the name from the 31st character onward. A missing file gets no marker
                ' and no lines.
                strArray.Add("-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=EzML.ini")
                Dim st1 As String
                ' EzML.ini is read as shift_jis and the list files as UTF-8. Everything is written
                ' back out as UTF-8 when the bundle is saved.
                Dim sr As New StreamReader(gAppData_Path & "EzML.ini", System.Text.Encoding.GetEncoding("shift_jis"))
                ' Peek returns -1 at end of file, so the loop copies every line, including empty
                ' ones.
                While sr.Peek() > -1
                    st1 = sr.ReadLine()
                    strArray.Add(st1)
                End While
                sr.Close()
            End If
            '> 秘密件名
            If File.Exists(gAppData_Path & "Himitu.lst") Then
                strArray.Add("-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=Himitu.lst")
                Dim st1 As String
                Dim sr As New StreamReader(gAppData_Path & "Himitu.lst", System.Text.Encoding.GetEncoding("UTF-8"))
                While sr.Peek() > -1
                    st1 = sr.ReadLine()
                    strArray.Add(st1)
                End While
                sr.Close()
            End If
            '> 迷惑メール
            If File.Exists(gAppData_Path & "Meiwaku.lst") Then
                strArray.Add("-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=Meiwaku.lst")
                Dim st1 As String
                Dim sr As New StreamReader(gAppData_Path & "Meiwaku.lst", System.Text.Encoding.GetEncoding("UTF-8"))
                While sr.Peek() > -1
                    st1 = sr.ReadLine()
                    strArray.Add(st1)
                End While
                sr.Close()
            End If
            '> 予定時刻
            If File.Exists(gAppData_Path & "Schedule.lst") Then
                strArray.Add("-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=Schedule.lst")
                Dim st1 As String
                Dim sr As New StreamReader(gAppData_Path & "Schedule.lst", System.Text.Encoding.GetEncoding("UTF-8"))
                While sr.Peek() > -1
                    st1 = sr.ReadLine()
                    strArray.Add(st1)
                End While
                sr.Close()
            End If
            '> メーリングリストアドレス
            If File.Exists(gAppData_Path & "Mailing.lst") Then
                strArray.Add("-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=Mailing.lst")
                Dim st1 As String
                Dim sr As New StreamReader(gAppData_Path & "Mailing.lst", System.Text.Encoding.GetEncoding("UTF-8"))
                While sr.Peek() > -1
                    st1 = sr.ReadLine()
                    strArray.Add(st1)
                End While
                sr.Close()
            End If
            ' The bundle holds the sections in a fixed order: EzML.ini, Himitu, Meiwaku, Schedule,
            ' then Mailing. Passing False replaces any existing file.
            Dim sw As New StreamWriter(strResultFileName, False, System.Text.Encoding.GetEncoding("UTF-8"))
            For Each Item As String In strArray
                sw.WriteLine(Item)
            Next
            sw.Close()
            Call DspMsg(strResultFileName & "に、設定ファイルを保存しました。", "I")
        End If
    End Sub
    ''' <summary>
    ''' Imports a bundle. It writes each section to its own file under gAppData_Path, then reloads
    ''' the ini, the colour and font fields and the four lists, and finally calls Form_initialize.
    ''' </summary>
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        '//-------------------------------------------------------------
        '// 機能 ： 設定内容を読み込むボタンを押されたとき
        '// 機能説明 ：
        '// 返り値 　：
        '//-------------------------------------------------------------

        Dim strArray As New List(Of String)
        ' ReadinData starts empty, so any lines before the first marker are collected but then
        ' dropped, because IsSectionFileName("") is False.
        Dim ReadinData As String = ""
        '> 設定ファイルをデスクトップを開くようにする
        OpenFileDialog.FileName = "設定ファイル.ezml"
        OpenFileDialog.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        OpenFileDialog.Filter = _
            "設定ファイル(*.ezml)|*.ezml"
        OpenFileDialog.FilterIndex = 2
        OpenFileDialog.Title = "設定ファイルを選択してください"
        OpenFileDialog.RestoreDirectory = True
        OpenFileDialog.CheckFileExists = True
        OpenFileDialog.CheckPathExists = True
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を取得する
            Dim strResultFileName As String = OpenFileDialog.FileName
            Dim fileCodeString As String = "shift_jis"
            Dim ST As String
            ' The result of FileCode is compared by reference with the shared Encoding.UTF8
            ' instance; any other result leaves shift_jis as the encoding.
            If FileCode(strResultFileName) Is Encoding.UTF8 Then
                fileCodeString = "UTF-8"
            End If
            Dim ss As New StreamReader(strResultFileName, System.Text.Encoding.GetEncoding(fileCodeString))
            strArray.Clear()
            Do While ss.Peek() > -1
                ST = ss.ReadLine()
                ' A marker line closes the section collected so far and starts a new one.
                If MidB(ST, 1, 30) = "-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=" Then
                    If IsSectionFileName(ReadinData) Then
                        Dim filecodeBuf As String
                        ' EzML.ini is always written as shift_jis, using a case-insensitive name
                        ' match, while other sections use the bundle's encoding.
                        If ReadinData.ToUpper = "EzML.ini".ToUpper Then
                            filecodeBuf = "shift_jis"
                        Else
                            filecodeBuf = fileCodeString
                        End If
                        ' Passing False overwrites any existing file with the same name in
                        ' gAppData_Path.
                        Dim sw As New StreamWriter(gAppData_Path & ReadinData, False, System.Text.Encoding.GetEncoding(filecodeBuf))
                        For Each Item As String In strArray
                            sw.WriteLine(Item)
                        Next
                        sw.Close()
                    End If
                    strArray.Clear()
                    ' The section name is the text after the thirty-character marker, trimmed. For
                    ' example, the marker followed by "Himitu.lst" gives "Himitu.lst".
                    ReadinData = Trim(MidB(ST, 31, -1))
                Else
                    strArray.Add(ST)
                End If
            Loop
            ss.Close()
            ' The last section has no marker after it, so it is written here after the loop, using
            ' the bundle's encoding.
            If IsSectionFileName(ReadinData) Then
                Dim sw As New StreamWriter(gAppData_Path & ReadinData, False, System.Text.Encoding.GetEncoding(fileCodeString))
                For Each Item As String In strArray
                    sw.WriteLine(Item)
                Next
                sw.Close()
            End If
            ' The ini is read again because an imported ini can change settings that are already
            ' in memory, such as sounds.
            Call Ini_Read(gAppData_Path & "EzML.ini")   '> 通知音設定などが変わっていることがあるので再読み込み
            ' The p-prefixed fields are copied from the reloaded values, so a later Data_Save
            ' writes back the imported font and colours rather than older ones.
            pFontName = FontName                        '> フォント名
            pFontSize = FontSize                        '> フォントサイズ
            pBalloomForeColor = BalloomForeColor        '> 文字色
            pBalloomBackColor = BalloomBackColor        '> 背景色

            '> 設定された時刻にお知らせのスケジュールリスト
            Dim arySchedule As ArrayList = New ArrayList
            If File.Exists(gAppData_Path & "Schedule.lst") Then
                Dim st1 As String
                ' The list files are read back in the bundle's encoding, the same encoding used
                ' when they were written out.
                Dim sr As New StreamReader(gAppData_Path & "Schedule.lst", System.Text.Encoding.GetEncoding(fileCodeString))
                While sr.Peek() > -1
                    st1 = sr.ReadLine()
                    arySchedule.Add(st1)
                End While
                sr.Close()
            End If
            '> タイムスケジュール登録外部ファイル
            arySchedule.Sort()          '> 時間順に並び替える
            '> 設定された時刻にお知らせのスケジュールリスト
            Dim SCH As SCH
            SchefuleList.Clear()
            For Each buf As String In arySchedule
                ' Each line is split using the fixed layout from Data_Save: characters 1 to 5 are
                ' the time, 6 to 10 the week, and the message runs from 11 onward.
                SCH.sTIME = MidB(buf, 1, 5)
                SCH.sWeek = MidB(buf, 6, 5)
                SCH.sMessage = MidB(buf, 11, -1)
                SchefuleList.Add(SCH)
            Next

            '> 秘密件名
            If File.Exists(gAppData_Path & "Himitu.lst") Then
                Dim st1 As String
                Dim sr As New StreamReader(gAppData_Path & "Himitu.lst", System.Text.Encoding.GetEncoding(fileCodeString))
                ' A list is cleared only when its file exists; otherwise it keeps its earlier
                ' contents.
                HimituList.Clear()
                While sr.Peek() > -1
                    st1 = sr.ReadLine()
                    HimituList.Add(st1)
                End While
                sr.Close()
            End If
            '> 迷惑メール
            If File.Exists(gAppData_Path & "Meiwaku.lst") Then
                Dim st1 As String
                Dim sr As New StreamReader(gAppData_Path & "Meiwaku.lst", System.Text.Encoding.GetEncoding(fileCodeString))
                MeiwakuList.Clear()
                While sr.Peek() > -1
                    st1 = sr.ReadLine()
                    MeiwakuList.Add(st1)
                End While
                sr.Close()
            End If
            '> メーリングリストアドレス
            If File.Exists(gAppData_Path & "Mailing.lst") Then
                Dim st1 As String
                Dim sr As New StreamReader(gAppData_Path & "Mailing.lst", System.Text.Encoding.GetEncoding(fileCodeString))
                MailingList.Clear()
                While sr.Peek() > -1
                    st1 = sr.ReadLine()
                    MailingList.Add(st1)
                End While
                sr.Close()
            End If
            ' Form_initialize is called only after every shared field and list has been reloaded,
            ' so it sees the imported state.
            Call Form_initialize()
            Call DspMsg("設定ファイルの内容を反映しました。", "I")
        End If
    End Sub
    ''' <summary>
    ''' Deletes all settings after a Yes answer, then rebuilds the state from the roaming settings
    ''' path.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        '//-------------------------------------------------------------
        '// 機能 ： 設定内容を削除するボタンを押されたとき
        '// 機能説明 ：
        '// 返り値 　：
        '//-------------------------------------------------------------

        Dim buf As String = ""
        Dim buf2 As String = ""
        ' Answering No leaves every folder and field untouched.
        If DspMsgRet("設定情報をすべて削除します。よろしいですか？", MessageBoxButtons.YesNo, "Q") = DialogResult.No Then Exit Sub

        '> アプリケーションデータのフォルダの削除(多分行き先が異なる場合用の予防処置)
        buf = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        buf = buf & "\Ez_MailChecker\"
        If Directory.Exists(buf) Then
            Dim di As DirectoryInfo
            Try
                '指定したフォルダを丸ごと削除
                di = New DirectoryInfo(buf)
                ' Passing True deletes the folder and everything in it. Any exception is caught
                ' and ignored, so the method goes on to the local folder and the reload.
                di.Delete(True)
            Catch ex As Exception

            End Try
        End If
        ' The same folder name under local application data is removed the same way.
        buf = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        buf = buf & "\Ez_MailChecker\"
        If Directory.Exists(buf) Then
            Dim di As DirectoryInfo
            Try
                '指定したフォルダを丸ごと削除
                di = New DirectoryInfo(buf)
                di.Delete(True)
            Catch ex As Exception

            End Try
        End If
        ' gAppData_Path is reset to the roaming folder whatever it held before, so the calls that
        ' follow work on that folder.
        gAppData_Path = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
            "\Ez_MailChecker\"
        ' SaveFolderCheck is given the ini path before Ini_Read reads it, followed by
        ' Form_initialize and the message.
        Call SaveFolderCheck(gAppData_Path & "EzML.ini")
        Call Ini_Read(gAppData_Path & "EzML.ini")
        Call Form_initialize()
        Call DspMsg("設定情報を初期化しました。", "I")
    End Sub
    ''' <summary>
    ''' Accepts a section name only if it can be written as a file directly inside gAppData_Path.
    ''' "EzML.ini" passes, while "", "." and ".." fail, and "..\x.ini" fails because the path
    ''' separator is among the invalid file name characters.
    ''' </summary>
    Private Function IsSectionFileName(ByVal name As String) As Boolean
        '> 設定フォルダ直下のファイル名のみを受け付ける
        Return name <> "" AndAlso name <> "." AndAlso name <> ".." AndAlso _
            name.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function
#End Region
End Class
