' Prepares the settings form by copying saved values from shared settings variables into its
' controls. The Load handler sets the starting page, copies the current font and balloon colours
' into p-prefixed fields, and calls Form_initialize. Load and FormClosed both dispose any open
' frmMailRead. Form_initialize first fills six account tabs, looking up each control by name plus
' account number through the Array_ helpers, then fills the behaviour, font and spam, secret,
' notice and other sections. It ends by downloading a text file and showing it in the debug memo.
Partial Public Class frmSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in other parts of this partial class can attach
    ''' to its events.
    ''' </summary>
    Private WithEvents downloadClient As System.Net.WebClient

#Region "初期設定"

    '基本設定用変数

    'フォームロード時
    Private Sub frmSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TreeView.ExpandAll()
        NoteBookEx.PageIndex = 1

        ' The font and colours in effect when the form opens are kept in the p fields before
        ' Form_initialize and SettingBalloom put the saved values into the controls.
        pFontName = FontName
        pFontSize = FontSize
        pBalloomForeColor = BalloomForeColor
        pBalloomBackColor = BalloomBackColor


        'フォーム初期化
        Form_initialize()


        'メールの一覧を表示しているフォームの存在をチェック
        Dim frmType As Type = GetType(frmMailRead)
        ' Only the first frmMailRead found is disposed. Exit For right after Dispose matters:
        ' disposing a form removes it from Application.OpenForms, and going on with the
        ' enumeration over the changed collection would throw.
        For Each f As Form In Application.OpenForms
            If f.GetType() Is frmType Then
                '強制終了
                f.Dispose()
                f = Nothing
                Exit For
            End If
        Next

        If NowVersionOnly = 0 Then
            btnDevelop.Visible = True
            txtDebugMemo.Visible = True
        Else
            btnDevelop.Visible = False
            txtDebugMemo.Visible = False
        End If
    End Sub

    'フォームCLOSE時
    Private Sub frmSetting_Closed(sender As Object, e As EventArgs) Handles MyBase.FormClosed
        'メールの一覧を表示しているフォームの存在をチェック
        Dim frmType As Type = GetType(frmMailRead)
        ' The same lookup as on load, so a mail list form opened while settings were shown is also
        ' disposed on close.
        For Each f As Form In Application.OpenForms
            If f.GetType() Is frmType Then
                '強制終了
                f.Dispose()
                f = Nothing
                Exit For
            End If
        Next
    End Sub

    '新規作成時の初期状態を設定する
    Private Sub Form_initialize()

#Region "１．基本設定"

        Dim i As Integer
        ' The account arrays are read from index 1 to 6, while TabPages is zero-based, hence i - 1
        ' for the tab.
        For i = 1 To 6
            '----アカウント------------------------------------------------------------------------
            TabControl.TabPages(i - 1).Text = MidB(ID_data(i) + "        ", 1, 8)

            '利用する場合チェックボタンをTRUEとする
            If Siyou_data(i) = 1 Then
                ' chkAccount_Click is called directly in both branches because setting Checked
                ' from code does not raise Click. This way the handler's work for the loaded state
                ' also runs at load time.
                Array_CheckBox("chkAccount_" & i.ToString).Checked = True
                chkAccount_Click(Array_CheckBox("chkAccount_" & i.ToString), Nothing)
            Else
                Array_CheckBox("chkAccount_" & i.ToString).Checked = False
                chkAccount_Click(Array_CheckBox("chkAccount_" & i.ToString), Nothing)
            End If

            ']IDDtaを表示
            Array_TextBox("txtIdentity_" & i.ToString).Text = ID_data(i)

            'IMAP4のときチェックボタンをTRUEとする
            If IMAP(i) = 1 Then
                ' Only the value 1 selects IMAP4; any other value selects POP3.
                Array_RadioButton("rbtIMAP4_" & i.ToString).Checked = True
            Else
                Array_RadioButton("rbtPop3_" & i.ToString).Checked = True
            End If

            'メールサーバーSMTPを表示
            Array_TextBox("txtServer_" & i.ToString).Text = Host_data(i)
            Array_TextBox("txtPort_" & i.ToString).Text = MailPort(i)

            'SSLの時にはチェックボタンをTRUEとする
            PortFG = True
            ' The TLS boxes get the same values in both branches. SSL only decides whether pnlTLS
            ' is visible, so hidden TLS choices keep their saved state. A TLS value of 0 unchecks
            ' its box; any non-zero value checks it.
            If SSL(i) = 1 Then
                Array_CheckBox("chkSSL_" & i.ToString).Checked = True
                Array_Panel("pnlTLS_" & i.ToString).Visible = True
                Array_CheckBox("chkTLS10_" & i.ToString).Checked = IIf(TLS10(i) = 0, False, True)
                Array_CheckBox("chkTLS11_" & i.ToString).Checked = IIf(TLS11(i) = 0, False, True)
                Array_CheckBox("chkTLS12_" & i.ToString).Checked = IIf(TLS12(i) = 0, False, True)
                Array_CheckBox("chkTLS13_" & i.ToString).Checked = IIf(TLS13(i) = 0, False, True)
            Else
                Array_CheckBox("chkSSL_" & i.ToString).Checked = False
                Array_Panel("pnlTLS_" & i.ToString).Visible = False
                Array_CheckBox("chkTLS10_" & i.ToString).Checked = IIf(TLS10(i) = 0, False, True)
                Array_CheckBox("chkTLS11_" & i.ToString).Checked = IIf(TLS11(i) = 0, False, True)
                Array_CheckBox("chkTLS12_" & i.ToString).Checked = IIf(TLS12(i) = 0, False, True)
                Array_CheckBox("chkTLS13_" & i.ToString).Checked = IIf(TLS13(i) = 0, False, True)
            End If
            PortFG = False

            '----モニター------------------------------------------------------------------------

            'メールアカウントの表示
            Array_TextBox("txtAccount_" & i.ToString).Text = Name_data(i)

            Array_TextBox("txtPassWord_" & i.ToString).Text = Pass_data(i)

            'メールソフトの表示
            Array_TextBox("txtMailSoft_" & i.ToString).Text = MailerPath(i)
            Array_TextBox("txtParameter_" & i.ToString).Text = MailParam(i)

            '期間指定をTRUEとする
            If KIKAN_CHECK(i) = 1 Then
                Array_CheckBox("chkFromTo_" & i.ToString).Checked = True
                chkFromTo_CheckedChanged(Array_CheckBox("chkFromTo_" & i.ToString), Nothing)
            Else
                Array_CheckBox("chkFromTo_" & i.ToString).Checked = False
                chkFromTo_CheckedChanged(Array_CheckBox("chkFromTo_" & i.ToString), Nothing)
            End If

            '期間を表示
            Array_DTP("fromDTP_" & i.ToString).Value = Now.ToString("yyyy/MM/dd ", DateFormat) & KIKAN_FR(i) & ":00"
            Array_DTP("toDTP_" & i.ToString).Value = Now.ToString("yyyy/MM/dd ", DateFormat) & KIKAN_TO(i) & ":00"

        Next
        '通信間隔
        If Kankaku = 0 Then Kankaku = 5
        If Kankaku > 999 Then Kankaku = 999
        nUDtInterval.Value = Kankaku

#End Region

#Region "２．動作設定"
        '音の種類①新着あり
        txtOnSoundPath.Text = CyakusinFilePath          '着信音の種類とパス
        txtOnSpeechPath.Text = SpeechOnMsg              '着信音――トランスフォーマー時メッセ－ジ

        '音の種類②新着なし
        txtOffSoundPath.Text = CyakusinFilePath2           'なしの音の種類とパス
        txtOffSpeechPath.Text = SpeechOffMsg            'なし――トランスフォーマー時メッセ－ジ

        'ステートメント
        '###音声起動
        chkNoSound.Checked = IIf(SoundOnOff = McheckVal.None, False, True)      '着信音を鳴らさない
        '新着メールがないときに音を鳴らさない
        chkNoMailNoSound.Checked = IIf(NoMailSound = McheckVal.None, False, True)

        'オンボタン
        If rbOn = McheckVal.None Then
            rbtOnFile.Checked = True
        Else
            rbtOnSpeech.Checked = True
        End If

        'オフボタン
        If rbOff = McheckVal.None Then rbtOffFile.Checked = True Else rbtOffSpeech.Checked = True

        'トランスフォーマー時メッセ－ジ
        txtSpeechMemo.Visible = False

        If DialogMail = McheckVal.None Then chkMailSoftOpenDialog.Checked = False Else chkMailSoftOpenDialog.Checked = True
        If StartMailCheck = McheckVal.None Then chkFirstOpen.Checked = False Else chkFirstOpen.Checked = True
        '起動時の動作を遅らせる場合（秒数）
        If WaitTime > nUDWait.Maximum Then WaitTime = nUDWait.Maximum
        nUDWait.Value = WaitTime

        'クリック動作
        cboLeftClick.Items.Clear()
        ' LeftBtn and RightBtn are positions in these four-item lists, so the item order must stay
        ' in step with the saved numbers 0 to 3.
        cboLeftClick.Items.Add("何もしない")
        cboLeftClick.Items.Add("このソフトで指定したメールソフトを起動する")
        cboLeftClick.Items.Add("一時的に吹きだしを閉じる")
        cboLeftClick.Items.Add("新着メールが来るまで吹きだしを閉じる")
        cboLeftClick.SelectedIndex = LeftBtn

        cboRightClick.Items.Clear()
        cboRightClick.Items.Add("何もしない")
        cboRightClick.Items.Add("このソフトで指定したメールソフトを起動する")
        cboRightClick.Items.Add("一時的に吹きだしを閉じる")
        cboRightClick.Items.Add("新着メールが来るまで吹きだしを閉じる")
        cboRightClick.SelectedIndex = RightBtn

        '透明度
        If AlphaLevel > 240 Then AlphaLevel = 240
        TrackBar.Value = AlphaLevel

        '最前面を維持する
        If chkMostTop = 1 Then
            chkCharaTop.Checked = True
        Else
            chkCharaTop.Checked = False
        End If
        '件数を表示する
        If chkKensu = 1 Then
            chkKensuDisp.Checked = True
            chkKensuAllDisp.Visible = True
        Else
            chkKensuDisp.Checked = False
            chkKensuAllDisp.Visible = False
            chkKensuAllDisp.Checked = False
        End If

        'すべての番号を表示する場合はすべて番号を表示する
        If chkKensuALL = 1 Then
            chkKensuAllDisp.Checked = True
        Else
            chkKensuAllDisp.Checked = False
        End If

        '新着メール時
        If NoMailFukidasi = 1 Then
            chkNoMailFukidasi.Checked = True
        Else
            chkNoMailFukidasi.Checked = False
        End If

        '既読を無視する
        If Kidoku_Mail = 1 Then
            chkKidoku_Mail.Checked = True
            chkOriginalKidoku.Visible = True
            chkOriginalKidoku.Checked = True
        Else
            chkKidoku_Mail.Checked = False
            chkOriginalKidoku.Visible = False
            chkOriginalKidoku.Checked = False
        End If

        '既読をつける
        If OriginalKidoku = 1 Then
            chkOriginalKidoku.Checked = True
        Else
            chkOriginalKidoku.Checked = False
        End If

        '１クリック２クリック設定
        If chkDblClick_Time = 1 Then
            chkWClick.Checked = True
        Else
            chkWClick.Checked = False
        End If
        ' The double-click time is clamped to the control's maximum and written back, as WaitTime
        ' is.
        If DblClick_Time > nUPWClickTime.Maximum Then DblClick_Time = nUPWClickTime.Maximum
        nUPWClickTime.Value = DblClick_Time

        txtCyakusinNasi.Text = msgNoMail
        txtKidoku.Text = msgAnyMail
        txtKensu.Text = msgNonKenmei

        '文字および吹き出し色
        SettingBalloom()

#End Region

#Region "３．基本（スパム設定）"
        'フォント設定
        Dim Fonts As New System.Drawing.Text.InstalledFontCollection()
        Dim fonstFamlies() As FontFamily = Fonts.Families
        Dim family As FontFamily
        cboFontName.Items.Clear()
        For Each family In fonstFamlies
            cboFontName.Items.Add(family.Name)
        Next
        ''フォント設定を反映
        cboFontName.SelectedIndex = cboFontName.Items.IndexOf(FontName)

        'フォントサイズ
        cboFontSize.Items.Clear()
        ' Reuses i for sizes 9 to 14. A saved FontSize outside that range gives -1, which leaves
        ' no size selected.
        For i = 9 To 14
            cboFontSize.Items.Add(i)
        Next
        ''フォントサイズを反映
        cboFontSize.SelectedIndex = cboFontSize.Items.IndexOf(FontSize)

        'カラーサンプル
        cboColorSample.Items.Clear()
        cboColorSample.Items.Add("標準")
        cboColorSample.Items.Add("可愛い系")
        cboColorSample.Items.Add("爽やか系")
        cboColorSample.Items.Add("真っ黒系")
        cboColorSample.Items.Add("目に優しい系")

        '機密保護
        If OpenPassWord_FG = 1 Then
            chkOpenPassWord.Checked = True
        Else
            chkOpenPassWord.Checked = False
        End If
        txtOpenPassWord.Text = OpenPassWord

        '迷惑メールリスト化
        lstSPAM.Items.Clear()
        For Each s As String In MeiwakuList
            lstSPAM.Items.Add(s)
        Next
        If meiwaku = 1 Then
            chkMeiwaku.Checked = True
        Else
            chkMeiwaku.Checked = False
        End If
        chkMeiwaku_CheckedChanged(chkMeiwaku, Nothing)
        If meiwakuSave2File = 1 Then
            chkMeiwakuArchive.Checked = True
        Else
            chkMeiwakuArchive.Checked = False
        End If

        '既読を無視する
        If KidokuTaisyougai = 1 Then
            chkKidokuTaisyougai.Checked = True
        Else
            chkKidokuTaisyougai.Checked = False
        End If
#End Region

#Region "４．秘密機能"

        '内緒新着メール
        Select Case NaisyoFG
            ' Only 0 and 1 are handled. Any other value leaves both radio buttons as the designer
            ' set them.
            Case 0
                rbtNaisyo.Checked = True
            Case 1
                rbtNaisyoOther.Checked = True
        End Select

        ' Values 0, 1 and 2 each pick one radio button; others change nothing.
        Select Case NaisyoNoDispFG
            Case 0
                rbtOtherCount.Checked = True
            Case 1
                rbtNoOshirase.Checked = True
            Case 2
                rbtExchange.Checked = True
        End Select

        txtSendMailerNaisyo.Text = NaisyoNoDispFG_Name
        txtMailAddressNaisyo.Text = NaisyoNoDispFG_Address
        txtSubjectNaisyo.Text = NaisyoNoDispFG_Subject

        '隠しメール
        lstNaisyo.Items.Clear()
        For Each s As String In HimituList
            lstNaisyo.Items.Add(s)
        Next
        txtAddress.Text = ""

#End Region

#Region "５．お知らせ"

        If chkSchedule = 1 Then
            chkOsirase.Checked = True
        Else
            chkOsirase.Checked = False
        End If

        ListViewOshirase.Items.Clear()
        For Each s As SCH In SchefuleList
            Dim schName As String = ""
            ' The one-letter week code maps to a label. A blank code is shown as every day, and an
            ' unknown code leaves the label empty. The row columns are code, time, label and
            ' message.
            Select Case Trim(s.sWeek)
                Case "A", ""
                    schName = "毎日"
                Case "B"
                    schName = "毎週日"
                Case "C"
                    schName = "毎週月"
                Case "D"
                    schName = "毎週火"
                Case "E"
                    schName = "毎週水"
                Case "F"
                    schName = "毎週木"
                Case "G"
                    schName = "毎週金"
                Case "H"
                    schName = "毎週土"
                Case "I"
                    schName = "月～金"
                Case "J"
                    schName = "月～土"
                Case "K"
                    schName = "火～土"
                Case "L"
                    schName = "火～日"
            End Select

            Dim elm1() As String = {s.sWeek, s.sTIME, schName, s.sMessage}
            ListViewOshirase.Items.Add(New ListViewItem(elm1))
        Next

        cboWeek.Items.Clear()
        ' Each entry is a label, twenty spaces and the code letter, so the code used in the
        ' schedule list stays at the end of every entry.
        cboWeek.Items.Add("毎日" & Space(20) & "A")
        cboWeek.Items.Add("毎週日" & Space(20) & "B")
        cboWeek.Items.Add("毎週月" & Space(20) & "C")
        cboWeek.Items.Add("毎週火" & Space(20) & "D")
        cboWeek.Items.Add("毎週水" & Space(20) & "E")
        cboWeek.Items.Add("毎週木" & Space(20) & "F")
        cboWeek.Items.Add("毎週金" & Space(20) & "G")
        cboWeek.Items.Add("毎週土" & Space(20) & "H")
        cboWeek.Items.Add("月～金" & Space(20) & "I")
        cboWeek.Items.Add("月～土" & Space(20) & "J")
        cboWeek.Items.Add("火～土" & Space(20) & "K")
        cboWeek.Items.Add("火～日" & Space(20) & "L")

        ' Inputs for a new notice start from the current time and an empty message.
        dtpTime.Value = Now
        txtOshirase.Text = ""
        txtOshiraseMusic.Text = OsiraseFilePath

#End Region

        'メーリングリスト
        lstMailing.Items.Clear()
        For Each s As String In MailingList
            lstMailing.Items.Add(s)
        Next

#Region "６．その他"
        '常に最新バージョン以外使わない
        chkNowVersionOnly.Checked = If(NowVersionOnly = 0, 0, 1)

        'ログファイル出力
        If DebugLogOutput = McheckVal.None Then chkLogFile.Checked = False Else chkLogFile.Checked = True
#End Region

        'アップデート　ダウンロード情報
        PercentageProgressBar.Visible = False

        'デバッグ用スペース
        Try
            ' The memo is cleared before anything can fail. Any exception while downloading,
            ' reading or deleting leaves it empty and is otherwise ignored.
            txtDebugMemo.Text = ""
            Dim strDevelop As String = ""

            ' The file is downloaded into gTempPath, read as Shift_JIS, then deleted, and only the
            ' collected text is kept.
            MessageFleDownload(Development_Osirase_URL, gTempPath & "DevOshirase.txt")
            System.Threading.Thread.Sleep(50)
            Dim sr As New System.IO.StreamReader(gTempPath & "DevOshirase.txt", System.Text.Encoding.GetEncoding("shift_jis"))
            ' Peek returns -1 at end of stream. Each line is appended with vbCrLf, so the memo
            ' keeps the file's line breaks.
            Do Until sr.Peek() <= -1
                strDevelop = strDevelop & sr.ReadLine & vbCrLf
            Loop
            sr.Close()

            System.IO.File.Delete(gTempPath & "DevOshirase.txt")

            txtDebugMemo.Text = strDevelop
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
