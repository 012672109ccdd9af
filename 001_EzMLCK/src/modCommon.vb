Imports System.IO
Imports System.Text
Imports System.Data.SQLite
Imports Microsoft.Win32

Module modCommon

#Region "アカウント（1～6、0は未使用）"
    ''' <summary>
    ''' The account arrays are declared 0 to 6, but Ini_Read and Ini_Write only touch indexes 1 to
    ''' 6, so element 0 keeps its default (Nothing or 0). The arrays are parallel: the same index
    ''' describes one account in every array.
    ''' </summary>
    Public ID_data(6) As String          '識別名
    Public Siyou_data(6) As Integer      '1:一時停止
    Public IMAP(6) As Integer            '1:IMAP4
    Public Host_data(6) As String        'サーバー
    Public MailPort(6) As Integer        'ポート番号
    Public SSL(6) As Integer             'SSL
    ''' <summary>
    ''' TLS10 to TLS13 are separate 0/1 flags per account. When a key is missing, Ini_Read sets
    ''' TLS12 to 1 and the other three to 0.
    ''' </summary>
    Public TLS10(6) As Integer
    Public TLS11(6) As Integer
    Public TLS12(6) As Integer
    Public TLS13(6) As Integer
    Public Name_data(6) As String        'ユーザー名
    Public Pass_data(6) As String        'パスワード
    Public MailerPath(6) As String       'メールソフトのパス
    Public MailParam(6) As String        'メールソフトのパラメータ
    Public KIKAN_CHECK(6) As Integer     '有効期間を使う
    ''' <summary>
    ''' KIKAN_FR and KIKAN_TO are kept as plain strings. Their defaults are "00:00" and "23:59", and
    ''' nothing in this module parses or checks them.
    ''' </summary>
    Public KIKAN_FR(6) As String         '有効期間(開始) HH:mm
    Public KIKAN_TO(6) As String         '有効期間(終了) HH:mm
    Public gMailAccount(6) As Integer    '1:メールソフトを起動しない
#End Region

#Region "設定（EzML.ini UserData）"
    ''' <summary>
    ''' Ini_Read fills every setting below from section UserData and applies a default when a key is
    ''' absent. Ini_Write stores them back under the same key names.
    ''' </summary>
    Public Kankaku As Integer            'チェック間隔（分）
    Public CyakusinFilePath As String    '新着有り時音
    Public SpeechOnMsg As String         '読み上げ文字列(新着有り時)
    Public CyakusinFilePath2 As String   '新着無し時音
    Public SpeechOffMsg As String        '読み上げ文字列(新着無し時)
    Public SoundOnOff As Integer         '1:音を鳴らさない
    Public NoMailSound As Integer        '1:新着無しのとき音を鳴らさない
    Public rbOn As Integer               '0:ファイル 1:読み上げ
    Public rbOff As Integer
    ''' <summary>
    ''' DialogMail is stored under the key "MailDialog", not its own name, so both Ini_Read and
    ''' Ini_Write must keep that key.
    ''' </summary>
    Public DialogMail As Integer         '1:メールソフト起動の確認をしない
    Public StartMailCheck As Integer     '1:起動時にメールチェックしない
    Public WaitTime As Integer           '起動時の待機時間（秒）
    Public LeftBtn As Integer            '左クリック動作
    Public RightBtn As Integer           '右クリック動作
    Public AlphaLevel As Integer         '透明度
    ''' <summary>
    ''' Ini_Read derives this value as 1 - AlphaLevel/255, for example 0 gives 1.0 (opaque) and 51
    ''' gives 0.8. It is never written to the file and stays 1.0 until Ini_Read runs.
    ''' </summary>
    Public AlphaBlendValue As Double = 1.0
    Public chkMostTop As Integer         '常に最前面
    Public chkKensu As Integer           '件数表示
    Public chkKensuALL As Integer        '件数の総数を表示
    Public NoMailFukidasi As Integer     '新着無しでも吹き出しを表示
    Public Kidoku_Mail As Integer        '既読メールは表示しない
    Public OriginalKidoku As Integer     '独自の既読管理
    Public chkDblClick_Time As Integer   'ダブルクリック時の表示秒数を使う
    Public DblClick_Time As Integer      'ダブルクリック時の表示秒数
    Public msgNoMail As String           'メールがないときのメッセージ
    Public msgAnyMail As String          '既読メールがあるときのメッセージ
    Public msgNonKenmei As String        '件数表示のメッセージ
    Public FontName As String
    Public FontSize As Integer
    ''' <summary>
    ''' Both balloon colours are persisted as ARGB integers through ToArgb and rebuilt with
    ''' FromArgb, so the alpha channel is saved too.
    ''' </summary>
    Public BalloomBackColor As Color     '吹き出し背景色
    Public BalloomForeColor As Color     '吹き出し文字色
    Public OpenPassWord_FG As Integer    '設定画面のパスワードを使う
    Public OpenPassWord As String
    Public NowVersionOnly As Integer     '1:現バージョンのみ
    Public meiwaku As Integer            '迷惑メール自動処理
    Public meiwakuSave2File As Integer   '迷惑メールをファイルに保存
    Public KidokuTaisyougai As Integer   '既読は迷惑メール処理の対象外
    Public NaisyoFG As Integer           '0:秘密リストの送信者 1:それ以外
    Public NaisyoNoDispFG As Integer     '0:件数のみ 1:表示しない 2:差し替え
    Public NaisyoNoDispFG_Name As String
    Public NaisyoNoDispFG_Address As String
    Public NaisyoNoDispFG_Subject As String
    Public chkSchedule As Integer        'お知らせ
    Public OsiraseFilePath As String     'お知らせ時の音
    Public DebugLogOutput As Integer     'ログファイル出力
    ''' <summary>
    ''' Ini_Read appends a file name straight onto gWebURL, which is why the value has to end in
    ''' "/". Ini_Write has no entry for this key, so saving leaves it as it is in the file.
    ''' </summary>
    Public gWebURL As String = ""        'ホームページのアドレス（最後は/、空はなし）
#End Region

#Region "リスト"
    ''' <summary>
    ''' List_Read clears and refills all four lists, so a list file that does not exist gives an
    ''' empty list rather than stale entries.
    ''' </summary>
    Public MeiwakuList As New List(Of String)    '迷惑件名
    Public HimituList As New List(Of String)     '秘密の送信者
    Public MailingList As New List(Of String)    'メーリングリスト
    Public SchefuleList As New List(Of SCH)      'お知らせ
#End Region

    ''' <summary>
    ''' One line of Schedule.lst split by Shift-JIS byte position: sTIME holds bytes 1 to 5, sWeek
    ''' bytes 6 to 10, and sMessage the rest (see List_Read).
    ''' </summary>
    Public Structure SCH
        Public sTIME As String
        Public sWeek As String
        Public sMessage As String
    End Structure

    ''' <summary>
    ''' One entry of gMailKanri: a message ID, a date string and a status string, all kept as text.
    ''' </summary>
    Public Structure MKNR
        Public sMessageID As String
        Public sYYYYMMDD As String
        Public sStatus As String
    End Structure

    Public Enum McheckVal
        None = 0
        Checked = 1
    End Enum

#Region "実行状態"
    Public gDebugLog As New List(Of String)
    ''' <summary>
    ''' Module fields are initialised in declaration order, so gDebugLog already exists when it is
    ''' handed to the clsDebugLog constructor here.
    ''' </summary>
    Public DebugLog As New clsDebugLog(gDebugLog)
    ''' <summary>
    ''' The path ends in a backslash so that callers such as List_Read can append file names
    ''' directly.
    ''' </summary>
    Public gAppData_Path As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ez_MailChecker\"
    Public gTempPath As String = Path.GetTempPath()
    Public gOS_Name As String = Environment.OSVersion.ToString()
    ''' <summary>
    ''' Using the invariant culture lets date text be formatted and parsed the same way whatever the
    ''' user's regional settings.
    ''' </summary>
    Public DateFormat As IFormatProvider = Globalization.CultureInfo.InvariantCulture
    Public RETR_Command As Boolean = True
    Public gMailData As New List(Of String)
    Public gMailMessageID As New List(Of String)
    Public gSave_MailMessageID As New List(Of String)
    Public gTotalMailCount As Integer
    Public gMailKanri As New List(Of MKNR)
    Public MailSoftOpen_Cnt As Integer
    Public Save_NowTime As String = ""
    Public DoubleClick_Check As Boolean
    Public gMailSoftName As New List(Of String)
    Public gMailSoftPath As New List(Of String)
    Public gblnNewVersion As Boolean
    Public Renaraku_URL As String = ""
    Public Development_Osirase_URL As String = ""
#End Region

    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Integer
    Private Declare Auto Function mciSendString Lib "winmm.dll" (ByVal lpstrCommand As String, ByVal lpstrReturnString As StringBuilder, ByVal uReturnLength As Integer, ByVal hwndCallback As IntPtr) As Integer
    ''' <summary>
    ''' The speech DLL is resolved only when it is first called. A missing DLL therefore surfaces as
    ''' an exception inside Aquest_Speech, which catches and logs it.
    ''' </summary>
    Private Declare Function AquesTalkDa_PlaySync Lib "AquesTalkDa.dll" (ByVal koe As String, ByVal iSpeed As Integer) As Integer

    ''' <summary>
    ''' Always shows the dialog with an OK button and discards the result; use DspMsgRet when the
    ''' answer matters.
    ''' </summary>
    Public Sub DspMsg(msg As String, SetIcon As String, ParamArray ReplaceMessage() As String)
        DspMsgRet(msg, MessageBoxButtons.OK, SetIcon, ReplaceMessage)
    End Sub
    Public Function DspMsgRet(msg As String, msgtype As MessageBoxButtons, SetIcon As String, ParamArray ReplaceMessage() As String) As DialogResult
        Dim Title As String = ""
        Dim Icon As MessageBoxIcon
        Dim RetMsg As DialogResult

        Select Case SetIcon.ToUpper()
            Case "W"
                Icon = MessageBoxIcon.Warning
                Title = "警告"
            Case "E"
                Icon = MessageBoxIcon.Error
                Title = "エラー"
            Case "I"
                Icon = MessageBoxIcon.Information
                Title = "情報"
            Case "Q"
                Icon = MessageBoxIcon.Question
                Title = "問い合わせ"
            Case Else
                Icon = MessageBoxIcon.None
                Title = ""
        End Select
        ' String.Format runs only when replacement values are passed. Without them the message is
        ' shown verbatim, so literal braces only work in that case.
        If ReplaceMessage.Length > 0 Then
            msg = String.Format(msg, ReplaceMessage)
        End If

        ' The cursor is switched to the default arrow so a wait cursor does not sit over the
        ' dialog, then restored once the user answers.
        Dim oldCurs As Cursor
        oldCurs = Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' The button and icon values occupy separate bit ranges, so adding them combines both into
        ' one style. The MsgBox result converts to DialogResult because the numeric values match.
        RetMsg = MsgBox(msg, msgtype + Icon, Title)
        System.Windows.Forms.Cursor.Current = oldCurs
        Return RetMsg
    End Function

    'マウスカーソルを変える（wait:砂時計状態にするか）
    Public Sub set_Screen_MousePointer(ByVal Cur As Cursor, ByVal wait As Boolean)
        ' UseWaitCursor applies to every open form of the application, while Cursor.Current sets
        ' the cursor shown right now.
        Application.UseWaitCursor = wait
        Cursor.Current = Cur
    End Sub

    'MD5の16進文字列
    Public Function CreateMD5(ByVal s As String) As String
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Dim hash() As Byte = md5.ComputeHash(Encoding.UTF8.GetBytes(s))
            Return BitConverter.ToString(hash).Replace("-", "").ToLower()
        End Using
    End Function

    'Message-IDからファイル名を作る（ファイル名に使えない文字は_にする）
    Public Function FileNameToMail(ByVal sMessageID As String) As String
        Dim buf As String = sMessageID
        For Each c As Char In "\/:*?""<>| "
            buf = buf.Replace(c, "_"c)
        Next
        For Each c As Char In Path.GetInvalidFileNameChars()
            buf = buf.Replace(c, "_"c)
        Next
        Return buf
    End Function

#Region "シフトJISのバイト単位の文字列操作"
    ''' <summary>
    ''' Byte counts in this region follow Shift-JIS, where ASCII characters take 1 byte and
    ''' full-width characters take 2.
    ''' </summary>
    Private ReadOnly SJIS As Encoding = Encoding.GetEncoding("shift_jis")

    'バイト数
    Public Function LenAnsi(ByVal s As String) As Integer
        If s Is Nothing Then Return 0
        Return SJIS.GetByteCount(s)
    End Function

    '開始バイト位置(1～)からバイト数分（-1は最後まで）、途中で切れる文字は含めない
    Public Function MidB(ByVal s As String, ByVal iStart As Integer, ByVal iLen As Integer) As String
        If s Is Nothing Then Return ""
        Dim sb As New StringBuilder
        Dim pos As Integer = 1
        ' A negative iLen means "to the end", done by making the end limit unreachable.
        Dim iEnd As Integer = If(iLen < 0, Integer.MaxValue, iStart + iLen)
        For Each c As Char In s
            Dim n As Integer = SJIS.GetByteCount(c)
            If pos >= iStart AndAlso pos + n <= iEnd Then sb.Append(c)
            pos += n
        Next
        Return sb.ToString()
    End Function

    Public Function LeftB(ByVal s As String, ByVal iLen As Integer) As String
        ' For example, LeftB("あいう", 3) returns "あ", because い would cross byte 3.
        Return MidB(s, 1, iLen)
    End Function

    Public Function RightB(ByVal s As String, ByVal iLen As Integer) As String
        ' The start byte is total bytes minus iLen plus 1, never below 1. For "あいう" (6 bytes) with
        ' iLen 3, the start is 4: い begins at byte 3 and is dropped, giving "う". If iLen is larger
        ' than the string, the whole string is returned.
        Return MidB(s, Math.Max(LenAnsi(s) - iLen + 1, 1), -1)
    End Function
#End Region

    'タイマーの間隔を設定して開始する
    Public Sub SetTimer(ByVal tm As Timer, ByVal iInterval As Integer, ByVal sCaller As String)
        ' Stopping before starting restarts the countdown even when the interval does not change.
        ' The interval is kept at least 1 ms.
        tm.Stop()
        tm.Interval = Math.Max(iInterval, 1)
        tm.Start()
        ' The interval and caller are joined without a separator, for example
        ' "SetTimer:60000frmMain".
        DebugLog.Add("SetTimer:" & iInterval.ToString & sCaller)
    End Sub

    'フェードイン
    Public Sub Fade_In(ByVal frm As Form)
        ' Ten steps from 0.1 to 1.0, 20 ms apart, about 200 ms in all. Sleep blocks the message
        ' loop, so Refresh forces each step to paint. The form always ends fully opaque,
        ' regardless of AlphaBlendValue.
        For i As Integer = 1 To 10
            frm.Opacity = i / 10
            frm.Refresh()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    'フェードアウト
    Public Sub Fade_Out(ByVal frm As Form)
        ' Nine steps down to 0.0. The form ends fully transparent but is neither hidden nor closed
        ' here.
        For i As Integer = 9 To 0 Step -1
            frm.Opacity = i / 10
            frm.Refresh()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    '音を鳴らす（mp3、wav）
    Public Sub Play_Sound(ByVal sPath As String)
        ' Any earlier sound under the shared alias is closed first, so only one sound plays at a
        ' time. Calling with an empty or missing path just silences the current sound.
        Stop_Sound()
        If sPath.Trim = "" OrElse File.Exists(sPath) = False Then Exit Sub
        ' The path is quoted so spaces survive, and the mpegvideo type lets MCI open both mp3 and
        ' wav files. Return codes are ignored, and play returns at once while the sound continues.
        mciSendString("open """ & sPath & """ type mpegvideo alias EzMLSound", Nothing, 0, IntPtr.Zero)
        mciSendString("play EzMLSound", Nothing, 0, IntPtr.Zero)
    End Sub

    '音を止める
    Public Sub Stop_Sound()
        ' When nothing is open under the alias, MCI only returns an error code, which is ignored
        ' here.
        mciSendString("stop EzMLSound", Nothing, 0, IntPtr.Zero)
        mciSendString("close EzMLSound", Nothing, 0, IntPtr.Zero)
    End Sub

    '読み上げ
    Public Sub Aquest_Speech(ByVal sText As String)
        Try
            ' PlaySync returns only after speaking finishes, so the calling thread waits. Its
            ' return value is ignored, and exceptions are logged rather than raised.
            AquesTalkDa_PlaySync(sText, 100)
        Catch ex As Exception
            DebugLog.Add("Error:" & ex.Message)
        End Try
    End Sub

    '一番後ろだけどタスクバーの上に表示する
    Public Sub ActiveWindowWithSetWindowPos(ByVal hWnd As IntPtr)
        Const SWP_NOSIZE As Integer = &H1
        Const SWP_NOMOVE As Integer = &H2
        Const SWP_NOACTIVATE As Integer = &H10
        Dim HWND_TOPMOST As New IntPtr(-1)
        ' HWND_TOPMOST (-1) puts the window in the topmost band. The NOSIZE and NOMOVE flags make
        ' the zero position and size arguments ignored, and NOACTIVATE keeps focus where it was.
        SetWindowPos(hWnd, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOSIZE Or SWP_NOMOVE Or SWP_NOACTIVATE)
    End Sub

    '吹き出しのダイアログ
    Public Function ShowBalloonDialog(ByVal sText As String, ByVal Buttons As MessageBoxButtons, ByVal blnCheckBox As Boolean) As DialogResult
        ' The form is shown modally. Its result is read from RetDialog rather than from
        ' ShowDialog, before Using disposes the form.
        Using frm As New frmBalloonDialog
            frm.BalloonText = sText
            frm.DialogButtons = Buttons
            frm.VisibleCheckBox = blnCheckBox
            frm.ShowDialog()
            Return frm.RetDialog
        End Using
    End Function

    '設定ファイルを読み込む
    Public Sub Ini_Read(ByVal sIniPath As String)
        ' Per-account keys are the name plus the index, for example "MailPort2" with default 110.
        ' The TLS keys add an underscore, for example "TLS12_2".
        Dim cIni As New IniFile(sIniPath)
        Const SEC As String = "UserData"

        For i As Integer = 1 To 6
            ID_data(i) = cIni.ReadString(SEC, "ID_data" & i, "")
            Siyou_data(i) = cIni.ReadInteger(SEC, "Siyou_data" & i, 0)
            IMAP(i) = cIni.ReadInteger(SEC, "IMAP" & i, 0)
            Host_data(i) = cIni.ReadString(SEC, "Host_data" & i, "")
            MailPort(i) = cIni.ReadInteger(SEC, "MailPort" & i, 110)
            SSL(i) = cIni.ReadInteger(SEC, "SSL" & i, 0)
            TLS10(i) = cIni.ReadInteger(SEC, "TLS10_" & i, 0)
            TLS11(i) = cIni.ReadInteger(SEC, "TLS11_" & i, 0)
            TLS12(i) = cIni.ReadInteger(SEC, "TLS12_" & i, 1)
            TLS13(i) = cIni.ReadInteger(SEC, "TLS13_" & i, 0)
            Name_data(i) = cIni.ReadString(SEC, "Name_data" & i, "")
            Pass_data(i) = cIni.ReadString(SEC, "Pass_data" & i, "")
            MailerPath(i) = cIni.ReadString(SEC, "MailerPath" & i, "")
            MailParam(i) = cIni.ReadString(SEC, "MailParam" & i, "")
            KIKAN_CHECK(i) = cIni.ReadInteger(SEC, "KIKAN_CHECK" & i, 0)
            KIKAN_FR(i) = cIni.ReadString(SEC, "KIKAN_FR" & i, "00:00")
            KIKAN_TO(i) = cIni.ReadString(SEC, "KIKAN_TO" & i, "23:59")
        Next

        Kankaku = cIni.ReadInteger(SEC, "Kankaku", 5)
        CyakusinFilePath = cIni.ReadString(SEC, "CyakusinFilePath", "")
        SpeechOnMsg = cIni.ReadString(SEC, "SpeechOnMsg", "めーるが とど^いて いま^す。")
        CyakusinFilePath2 = cIni.ReadString(SEC, "CyakusinFilePath2", "")
        SpeechOffMsg = cIni.ReadString(SEC, "SpeechOffMsg", "めーるは ありま^せん。")
        SoundOnOff = cIni.ReadInteger(SEC, "SoundOnOff", 0)
        NoMailSound = cIni.ReadInteger(SEC, "NoMailSound", 0)
        rbOn = cIni.ReadInteger(SEC, "rbOn", 0)
        rbOff = cIni.ReadInteger(SEC, "rbOff", 0)
        DialogMail = cIni.ReadInteger(SEC, "MailDialog", 0)
        StartMailCheck = cIni.ReadInteger(SEC, "StartMailCheck", 0)
        WaitTime = cIni.ReadInteger(SEC, "WaitTime", 10)
        LeftBtn = cIni.ReadInteger(SEC, "LeftBtn", 1)
        RightBtn = cIni.ReadInteger(SEC, "RightBtn", 2)
        AlphaLevel = cIni.ReadInteger(SEC, "AlphaLevel", 0)
        ' This is derived here, so it must stay after AlphaLevel is read.
        AlphaBlendValue = 1.0 - AlphaLevel / 255.0
        chkMostTop = cIni.ReadInteger(SEC, "chkMostTop", 0)
        chkKensu = cIni.ReadInteger(SEC, "chkKensu", 0)
        chkKensuALL = cIni.ReadInteger(SEC, "chkKensuALL", 0)
        NoMailFukidasi = cIni.ReadInteger(SEC, "NoMailFukidasi", 0)
        Kidoku_Mail = cIni.ReadInteger(SEC, "Kidoku_Mail", 0)
        OriginalKidoku = cIni.ReadInteger(SEC, "OriginalKidoku", 0)
        chkDblClick_Time = cIni.ReadInteger(SEC, "chkDblClick_Time", 0)
        DblClick_Time = cIni.ReadInteger(SEC, "DblClick_Time", 5)
        msgNoMail = cIni.ReadString(SEC, "msgNoMail", "着信メールはありません")
        msgAnyMail = cIni.ReadString(SEC, "msgAnyMail", "既読メールが{0}件あります")
        msgNonKenmei = cIni.ReadString(SEC, "msgNonKenmei", "{0}件のメールが届いています")
        FontName = cIni.ReadString(SEC, "FontName", "MS UI Gothic")
        FontSize = cIni.ReadInteger(SEC, "FontSize", 9)
        BalloomBackColor = Color.FromArgb(cIni.ReadInteger(SEC, "BalloomBackColor", Color.White.ToArgb))
        BalloomForeColor = Color.FromArgb(cIni.ReadInteger(SEC, "BalloomForeColor", Color.Black.ToArgb))
        OpenPassWord_FG = cIni.ReadInteger(SEC, "OpenPassWord_FG", 0)
        OpenPassWord = cIni.ReadString(SEC, "OpenPassWord", "")
        NowVersionOnly = cIni.ReadInteger(SEC, "NowVersionOnly", 0)
        meiwaku = cIni.ReadInteger(SEC, "meiwaku", 0)
        meiwakuSave2File = cIni.ReadInteger(SEC, "meiwakuSave2File", 0)
        KidokuTaisyougai = cIni.ReadInteger(SEC, "KidokuTaisyougai", 0)
        NaisyoFG = cIni.ReadInteger(SEC, "NaisyoFG", 0)
        NaisyoNoDispFG = cIni.ReadInteger(SEC, "NaisyoNoDispFG", 0)
        NaisyoNoDispFG_Name = cIni.ReadString(SEC, "NaisyoNoDispFG_Name", "")
        NaisyoNoDispFG_Address = cIni.ReadString(SEC, "NaisyoNoDispFG_Address", "")
        NaisyoNoDispFG_Subject = cIni.ReadString(SEC, "NaisyoNoDispFG_Subject", "")
        chkSchedule = cIni.ReadInteger(SEC, "chkSchedule", 0)
        OsiraseFilePath = cIni.ReadString(SEC, "OsiraseFilePath", "")
        DebugLogOutput = cIni.ReadInteger(SEC, "DebugLogOutput", 0)
        gWebURL = cIni.ReadString(SEC, "WebURL", "")
        ' An empty gWebURL leaves the notice URL empty; otherwise the file name is appended
        ' directly.
        Development_Osirase_URL = If(gWebURL = "", "", gWebURL & "DevOshirase.txt")
    End Sub

    '設定ファイルに書き込む
    Public Sub Ini_Write(ByVal sIniPath As String)
        ' The key names must stay in step with Ini_Read. The derived values and WebURL are not
        ' written.
        Dim cIni As New IniFile(sIniPath)
        Const SEC As String = "UserData"

        For i As Integer = 1 To 6
            cIni.WriteString(SEC, "ID_data" & i, ID_data(i))
            cIni.WriteInteger(SEC, "Siyou_data" & i, Siyou_data(i))
            cIni.WriteInteger(SEC, "IMAP" & i, IMAP(i))
            cIni.WriteString(SEC, "Host_data" & i, Host_data(i))
            cIni.WriteInteger(SEC, "MailPort" & i, MailPort(i))
            cIni.WriteInteger(SEC, "SSL" & i, SSL(i))
            cIni.WriteInteger(SEC, "TLS10_" & i, TLS10(i))
            cIni.WriteInteger(SEC, "TLS11_" & i, TLS11(i))
            cIni.WriteInteger(SEC, "TLS12_" & i, TLS12(i))
            cIni.WriteInteger(SEC, "TLS13_" & i, TLS13(i))
            cIni.WriteString(SEC, "Name_data" & i, Name_data(i))
            cIni.WriteString(SEC, "Pass_data" & i, Pass_data(i))
            cIni.WriteString(SEC, "MailerPath" & i, MailerPath(i))
            cIni.WriteString(SEC, "MailParam" & i, MailParam(i))
            cIni.WriteInteger(SEC, "KIKAN_CHECK" & i, KIKAN_CHECK(i))
            cIni.WriteString(SEC, "KIKAN_FR" & i, KIKAN_FR(i))
            cIni.WriteString(SEC, "KIKAN_TO" & i, KIKAN_TO(i))
        Next

        cIni.WriteInteger(SEC, "Kankaku", Kankaku)
        cIni.WriteString(SEC, "CyakusinFilePath", CyakusinFilePath)
        cIni.WriteString(SEC, "SpeechOnMsg", SpeechOnMsg)
        cIni.WriteString(SEC, "CyakusinFilePath2", CyakusinFilePath2)
        cIni.WriteString(SEC, "SpeechOffMsg", SpeechOffMsg)
        cIni.WriteInteger(SEC, "SoundOnOff", SoundOnOff)
        cIni.WriteInteger(SEC, "NoMailSound", NoMailSound)
        cIni.WriteInteger(SEC, "rbOn", rbOn)
        cIni.WriteInteger(SEC, "rbOff", rbOff)
        cIni.WriteInteger(SEC, "MailDialog", DialogMail)
        cIni.WriteInteger(SEC, "StartMailCheck", StartMailCheck)
        cIni.WriteInteger(SEC, "WaitTime", WaitTime)
        cIni.WriteInteger(SEC, "LeftBtn", LeftBtn)
        cIni.WriteInteger(SEC, "RightBtn", RightBtn)
        cIni.WriteInteger(SEC, "AlphaLevel", AlphaLevel)
        cIni.WriteInteger(SEC, "chkMostTop", chkMostTop)
        cIni.WriteInteger(SEC, "chkKensu", chkKensu)
        cIni.WriteInteger(SEC, "chkKensuALL", chkKensuALL)
        cIni.WriteInteger(SEC, "NoMailFukidasi", NoMailFukidasi)
        cIni.WriteInteger(SEC, "Kidoku_Mail", Kidoku_Mail)
        cIni.WriteInteger(SEC, "OriginalKidoku", OriginalKidoku)
        cIni.WriteInteger(SEC, "chkDblClick_Time", chkDblClick_Time)
        cIni.WriteInteger(SEC, "DblClick_Time", DblClick_Time)
        cIni.WriteString(SEC, "msgNoMail", msgNoMail)
        cIni.WriteString(SEC, "msgAnyMail", msgAnyMail)
        cIni.WriteString(SEC, "msgNonKenmei", msgNonKenmei)
        cIni.WriteString(SEC, "FontName", FontName)
        cIni.WriteInteger(SEC, "FontSize", FontSize)
        cIni.WriteInteger(SEC, "BalloomBackColor", BalloomBackColor.ToArgb)
        cIni.WriteInteger(SEC, "BalloomForeColor", BalloomForeColor.ToArgb)
        cIni.WriteInteger(SEC, "OpenPassWord_FG", OpenPassWord_FG)
        cIni.WriteString(SEC, "OpenPassWord", OpenPassWord)
        cIni.WriteInteger(SEC, "NowVersionOnly", NowVersionOnly)
        cIni.WriteInteger(SEC, "meiwaku", meiwaku)
        cIni.WriteInteger(SEC, "meiwakuSave2File", meiwakuSave2File)
        cIni.WriteInteger(SEC, "KidokuTaisyougai", KidokuTaisyougai)
        cIni.WriteInteger(SEC, "NaisyoFG", NaisyoFG)
        cIni.WriteInteger(SEC, "NaisyoNoDispFG", NaisyoNoDispFG)
        cIni.WriteString(SEC, "NaisyoNoDispFG_Name", NaisyoNoDispFG_Name)
        cIni.WriteString(SEC, "NaisyoNoDispFG_Address", NaisyoNoDispFG_Address)
        cIni.WriteString(SEC, "NaisyoNoDispFG_Subject", NaisyoNoDispFG_Subject)
        cIni.WriteInteger(SEC, "chkSchedule", chkSchedule)
        cIni.WriteString(SEC, "OsiraseFilePath", OsiraseFilePath)
        cIni.WriteInteger(SEC, "DebugLogOutput", DebugLogOutput)
    End Sub

    'リストファイル（迷惑件名、秘密、メーリングリスト、お知らせ）を読み込む
    Public Sub List_Read()
        ' Each file is read as UTF-8, and every line becomes one entry.
        ListFile_Read(gAppData_Path & "Meiwaku.lst", MeiwakuList)
        ListFile_Read(gAppData_Path & "Himitu.lst", HimituList)
        ListFile_Read(gAppData_Path & "Mailing.lst", MailingList)

        Dim arySchedule As New List(Of String)
        ListFile_Read(gAppData_Path & "Schedule.lst", arySchedule)
        ' Lines start with an HH:mm time, so sorting whole lines puts them in time order as long
        ' as hours are zero-padded.
        arySchedule.Sort()          '> 時間順に並び替える
        ' SCH is a structure, so each Add stores a copy, and reusing wSCH across iterations does
        ' not alter entries already added.
        Dim wSCH As SCH
        SchefuleList.Clear()
        For Each buf As String In arySchedule
            ' Because the fields are cut by Shift-JIS bytes, a full-width character within the
            ' first ten bytes shifts the later fields.
            wSCH.sTIME = MidB(buf, 1, 5)
            wSCH.sWeek = MidB(buf, 6, 5)
            wSCH.sMessage = MidB(buf, 11, -1)
            SchefuleList.Add(wSCH)
        Next
    End Sub

    Private Sub ListFile_Read(ByVal sPath As String, ByVal lst As List(Of String))
        ' The list is cleared before the existence check, so a missing file leaves it empty. Blank
        ' lines are kept as entries.
        lst.Clear()
        If File.Exists(sPath) = False Then Exit Sub
        lst.AddRange(File.ReadAllLines(sPath, Encoding.UTF8))
    End Sub

    '選べるメールソフト（このソフト、登録されているメールソフト）
    Public Sub MailSoft_Read()
        ' The two lists are parallel and are always added in pairs. Index 0 is always this program
        ' under the name "EzML" with its own executable path.
        gMailSoftName.Clear()
        gMailSoftPath.Clear()
        gMailSoftName.Add("EzML")
        gMailSoftPath.Add(Application.ExecutablePath)
        Try
            Using regkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Clients\Mail")
                If regkey Is Nothing Then Exit Sub
                For Each sName As String In regkey.GetSubKeyNames()
                    ' A mail client registered without a shell\open\command key is skipped.
                    Using cmdkey As RegistryKey = regkey.OpenSubKey(sName & "\shell\open\command")
                        If cmdkey Is Nothing Then Continue For
                        Dim sCmd As String = CStr(cmdkey.GetValue("", "")).Trim
                        '"パス" 引数 の形ならパスだけ取り出す
                        If sCmd.StartsWith("""") Then
                            ' InStr is 1-based, so for "\"ab\" -x" the closing quote is at 4 and
                            ' Substring(1, 2) returns "ab". With no closing quote the length turns
                            ' negative and throws; the outer Catch then ends the scan, keeping the
                            ' entries already added.
                            sCmd = sCmd.Substring(1, InStr(2, sCmd, """") - 2)
                        ElseIf sCmd.IndexOf(" "c) > 0 Then
                            ' An unquoted command is cut at the first space, so "m.exe -x" gives
                            ' "m.exe".
                            sCmd = sCmd.Substring(0, sCmd.IndexOf(" "c))
                        End If
                        ' The display name is the client key's default value, or the subkey name
                        ' when that value is absent.
                        gMailSoftName.Add(CStr(regkey.OpenSubKey(sName).GetValue("", sName)))
                        gMailSoftPath.Add(sCmd)
                    End Using
                Next
            End Using
        Catch ex As Exception
            DebugLog.Add("Error:" & ex.Message)
        End Try
    End Sub

    '保存フォルダとデータベースの確認（なければ作る）
    Public Sub SaveFolderCheck(ByVal sIniPath As String)
        ' CreateDirectory also creates any missing parent folders.
        Dim sFolder As String = Path.GetDirectoryName(sIniPath)
        If Directory.Exists(sFolder) = False Then
            Directory.CreateDirectory(sFolder)
        End If
        Dim sDB As String = Path.Combine(sFolder, "EZML.db")
        ' An existing database file is used as it is; its tables are not checked.
        If File.Exists(sDB) Then Exit Sub

        Using con As New SQLiteConnection("Version=3;Data Source=" & sDB & ";New=True;")
            con.Open()
            Using cmd As New SQLiteCommand("CREATE TABLE version (VER TEXT)", con)
                cmd.ExecuteNonQuery()
            End Using
            ' MESSAGEID is the primary key, so the table holds at most one row per message ID.
            Using cmd As New SQLiteCommand("CREATE TABLE management (MESSAGEID TEXT PRIMARY KEY, YYYYMMDD TEXT)", con)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SQLiteCommand("INSERT INTO version (VER) VALUES (@VER)", con)
                ' The version table records the version of the program that created the database.
                cmd.Parameters.AddWithValue("@VER", My.Application.Info.Version.ToString)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    'ファイルの文字コード（UTF-8として読めればEncoding.UTF8、それ以外はシフトJIS）
    Public Function FileCode(ByVal sPath As String) As Encoding
        ' Reads the whole file into memory. Files that are empty or pure ASCII are reported as
        ' UTF-8.
        Dim bytes() As Byte = File.ReadAllBytes(sPath)
        Try
            ' The second argument makes decoding throw on invalid bytes instead of substituting
            ' characters. A UTF-8 BOM decodes without error, so such files also return UTF8.
            Dim utf8 As New UTF8Encoding(False, True)
            utf8.GetString(bytes)
            Return Encoding.UTF8
        Catch ex As DecoderFallbackException
            Return SJIS
        End Try
    End Function

    'ファイルをダウンロードする
    Public Sub MessageFleDownload(ByVal sURL As String, ByVal sLocalPath As String)
        ' The download is synchronous and blocks the caller. It overwrites sLocalPath, and any
        ' network or file error propagates to the caller.
        Using wc As New System.Net.WebClient
            wc.DownloadFile(sURL, sLocalPath)
        End Using
    End Sub

End Module
