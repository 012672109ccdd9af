' Talks to a mail server over POP3 or IMAP4, optionally wrapped in TLS, to log in, list messages,
' fetch headers or whole messages, mark messages for deletion and disconnect. The constructor
' opens the socket, reads the server greeting and sets the protocol flags that each later method
' branches on. A caller therefore goes through the constructor and Login, then the listing,
' fetching and deleting calls, and ends with Close or Dispose. POP3 commands go through SendLine
' and ReadLine, while IMAP4 commands all carry the fixed tag TAGN and go through
' StreamWriteAndRead, which keeps reading until the tagged line arrives. Problems are mostly
' reported by writing a message into a ByRef ErrMsg argument, and several steps retry up to three
' times.
Imports System.Text.RegularExpressions

Public Class PopClient
    Implements IDisposable

    ''' <summary>
    ''' Socket to the server, created in the constructor; Close and Dispose both release it and set
    ''' it back to Nothing.
    ''' </summary>
    Private tcp As System.Net.Sockets.TcpClient = Nothing
    ''' <summary>
    ''' All reads and writes go through this stream: first the socket's own stream, then, for the
    ''' TLS connection types, the SslStream that wraps it.
    ''' </summary>
    Private Stream As IO.Stream = Nothing
    ''' <summary>
    ''' Set only by the constructor from ConnectType. Every protocol method tests POP3 before IMAP4
    ''' with Select Case True, so one branch runs, or none if both are False.
    ''' </summary>
    Private POP3 As Boolean = True
    Private IMAP4 As Boolean = False
    Private SSL As Boolean = False

    ''' <summary>
    ''' Raised by ReadLine before each read with the number of characters received so far; the IMAP4
    ''' path does not raise it.
    ''' </summary>
    Public Event Progress(ByVal i As Integer)

    ''' <summary>
    ''' ConnectType picks the protocol: 0 is POP3, 1 is POP3 over TLS, 2 is IMAP4 and 3 is IMAP4
    ''' over TLS. Any other value leaves both protocol flags False, so no greeting is read and later
    ''' methods send nothing. TLS holds four comma-separated 0/1 switches for TLS 1.0, 1.1, 1.2 and
    ''' 1.3, in that order. On return ErrMsg is empty on success; otherwise it holds the last
    ''' failure.
    ''' </summary>
    Public Sub New(ByVal account As String, ByVal hostname As String, ByVal port As Integer, ByVal ConnectType As Integer, ByVal TLS As String, ByRef ErrMsg As String)

        ' Each part is converted to Integer. A string with fewer than four parts, or a non-numeric
        ' part, throws here, before the Try below, so the exception reaches the caller. Example:
        ' "0,0,1,1" gives tls12 and tls13 equal to 1.
        Dim tls1 As Integer = Split(TLS, ",")(0)
        Dim tls11 As Integer = Split(TLS, ",")(1)
        Dim tls12 As Integer = Split(TLS, ",")(2)
        Dim tls13 As Integer = Split(TLS, ",")(3)

        DebugLog.Add("=== " & Now.ToString("yyyy/MM/dd HH:mm:ss", DateFormat) & " ===")
        DebugLog.Add(gOS_Name)
        POP3 = False
        SSL = False
        IMAP4 = False
        Select Case ConnectType
            Case 0
                POP3 = True
                SSL = False
            Case 1
                POP3 = True
                SSL = True
            Case 2
                IMAP4 = True
                SSL = False
            Case 3
                IMAP4 = True
                SSL = True
        End Select

        ' The switches are applied only when TLS is requested and at least one of them is 1; all
        ' zeros leave the current setting as it is. ServicePointManager.SecurityProtocol is shared
        ' by the whole process. With "0,0,1,1" it becomes Tls12 Or Tls13.
        If SSL = True Then
            If tls1 = 0 And tls11 = 0 And tls12 = 0 And tls13 = 0 Then
            Else
                Net.ServicePointManager.SecurityProtocol = CType(0, System.Net.SecurityProtocolType) _
                                                         Or IIf(tls13 = 1, Net.SecurityProtocolType.Tls13, 0) _
                                                         Or IIf(tls12 = 1, Net.SecurityProtocolType.Tls12, 0) _
                                                         Or IIf(tls11 = 1, Net.SecurityProtocolType.Tls11, 0) _
                                                         Or IIf(tls1 = 1, Net.SecurityProtocolType.Tls, 0)
            End If
        End If

        ' Any exception in this block ends up as the same wrong-server-or-port message in ErrMsg,
        ' whether it comes from connecting, from the TLS handshake or from reading the greeting.
        Try
            ' 接続
            tcp = New System.Net.Sockets.TcpClient(hostname, port)
            DebugLog.Add("I1 [" & account & "]" & hostname & port.ToString & "に接続")

            ' This only logs the switches and the protocol setting in force; the handshake itself
            ' happens inside the retry loop below.
            Select Case True
                Case POP3
                    If SSL = True Then
                        DebugLog.Add(String.Format("TLS:{0}{1}{2}{3}", tls1, tls11, tls12, tls13))
                        DebugLog.Add(String.Format("SecurityProtocol:{0}", Net.ServicePointManager.SecurityProtocol))
                    End If
                Case IMAP4
                    If SSL = True Then
                        DebugLog.Add(String.Format("TLS:{0}{1}{2}{3}", tls1, tls11, tls12, tls13))
                        DebugLog.Add(String.Format("SecurityProtocol:{0}", Net.ServicePointManager.SecurityProtocol))
                    End If
            End Select

            ' ストリーム取得
            Stream = tcp.GetStream()
            ' Makes up to three tries at getting a good greeting, 500 ms apart. ErrMsg is cleared
            ' at the start of each try, so only the last failure remains.
            For k As Integer = 1 To 3
                ErrMsg = ""
                Select Case True
                    Case POP3
                        ' SSL/TLS
                        If SSL = True Then
                            ' The certificate must pass ValidateRemoteCertificate. Stream is then
                            ' replaced, so every later read and write goes through TLS.
                            Dim ssl3 As New System.Net.Security.SslStream(Stream, False, AddressOf ValidateRemoteCertificate)
                            ssl3.AuthenticateAsClient(hostname)
                            Stream = ssl3
                        End If

                        ' グリーティングを読み捨て
                        Dim s = ReadLine()
                        DebugLog.Add("POP_R1:" & s)
                        ' A POP3 greeting is accepted when it starts with +OK in any letter case.
                        If UCase(s).StartsWith("+OK") = False Then
                            DebugLog.Add("POP_E1:接続時にエラー" & s)
                            ErrMsg = "POP_E1:接続時にエラー:" & vbCrLf & s
                        End If
                    Case IMAP4
                        ' SSL/TLS
                        If SSL = True Then
                            Dim ssl3 As New System.Net.Security.SslStream(Stream, False, AddressOf ValidateRemoteCertificate)
                            ssl3.AuthenticateAsClient(hostname)
                            Stream = ssl3
                        End If

                        ' グリーティングを読み捨て
                        Dim s = StreamWriteAndRead("", "ISO-2022-JP")
                        DebugLog.Add("IMAP_R1:" & s)
                        ' An IMAP4 greeting is accepted when it starts with an untagged *. The
                        ' empty request sends nothing, so StreamWriteAndRead returns after a
                        ' single read.
                        If s.StartsWith("*") = False Then
                            DebugLog.Add("IMAP_E1:接続時にエラー" & s)
                            ErrMsg = "IMAP_E1:接続時にエラー:" & vbCrLf & s
                        End If
                End Select
                If ErrMsg = "" Then Exit For
                Threading.Thread.Sleep(500)
            Next
        Catch ex As Exception
            ' This text is shown to the caller; the exception's own message goes only to the debug
            ' log.
            ErrMsg = "サーバー名 または ポートが正しくありません。" & vbCrLf & vbCrLf & "サーバー名:" & hostname & vbCrLf & "ポート:" & port.ToString()
            DebugLog.Add("ERR:" & ErrMsg & vbCrLf & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Accepts the server certificate only when no policy error was raised. Otherwise
    ''' AuthenticateAsClient throws, and the constructor reports a connection failure.
    ''' </summary>
    Private Shared Function ValidateRemoteCertificate(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' Setting both fields to Nothing makes a second call, or a call after Close, do nothing. The
    ''' SslStream was created with leaveInnerStreamOpen False, so disposing it also closes the
    ''' network stream beneath it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Stream IsNot Nothing Then
            Stream.Dispose()
            Stream = Nothing
        End If
        If tcp IsNot Nothing Then
            tcp.Dispose()
            tcp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Must follow the constructor and come before any listing or fetching. iRetry is the number of
    ''' attempts, 500 ms apart. ErrMsg is cleared at the start of each attempt, so on return it is
    ''' empty, or it holds the last attempt's failure.
    ''' </summary>
    Public Sub Login(ByVal username As String, ByVal password As String, ByRef ErrMsg As String, Optional ByVal iRetry As Integer = 3)

        ' ログイン処理
        username = username.TrimStart(New Char() {Chr(34)})
        ' Only double quotes at the very ends are removed: a value written with surrounding
        ' quotes, such as "abc", becomes abc, while a quote inside the value stays.
        username = username.TrimEnd(New Char() {Chr(34)})

        password = password.TrimStart(New Char() {Chr(34)})
        password = password.TrimEnd(New Char() {Chr(34)})

        Try
            For k As Integer = 1 To iRetry
                ErrMsg = ""
                ' ユーザー認証
                Dim s1 As String
                Dim s2 As String
                Select Case True
                    Case POP3
                        ' The real name and password are sent, while the log lines show
                        ' placeholders.
                        s2 = "USER " & username
                        DebugLog.Add("POP_S2:USER [ユーザー]")
                        SendLine(s2)
                        s1 = ReadLine()
                        DebugLog.Add("POP_R2:" & s1)
                        If UCase(s1).StartsWith("+OK") = False Then
                            DebugLog.Add("POP_E2:" & s1 & "|USER:[" & username & "]")
                            ErrMsg = "POP_E2:" & s1 & "|USER:[ユーザー]"
                            ' The hint is appended only when the caller asked for a single
                            ' attempt, not on the last of several attempts.
                            If iRetry = 1 Then ErrMsg = ErrMsg & vbCrLf & "【ユーザー名が間違っている可能性があります】"
                        End If
                        ' PASS is sent even when USER was rejected. A PASS failure overwrites the
                        ' USER error, so a USER error survives only if PASS then succeeds.
                        s2 = "PASS " & password
                        DebugLog.Add("POP_S3:PASS [パスワード]")
                        SendLine(s2)
                        s1 = ReadLine()
                        DebugLog.Add("POP_R3:" & s1)
                        If UCase(s1).StartsWith("+OK") = False Then
                            DebugLog.Add("POP_E3:" & s1 & "|[ユーザー][パスワード]")
                            ErrMsg = "POP_E3:" & s1 & "|[ユーザー][パスワード]"
                            If iRetry = 1 Then ErrMsg = ErrMsg & vbCrLf & "【ユーザー名またはパスワードが間違っている可能性があります】"
                        End If
                    Case IMAP4
                        ' Both values go inside double quotes in one command: user abc with
                        ' password xyz sends TAGN LOGIN "abc" "xyz" followed by CRLF. Success
                        ' needs TAGN OK somewhere in the reply.
                        s2 = "TAGN LOGIN """ & username & """ """ & password & """"
                        DebugLog.Add("IMAP_S2:TAGN LOGIN [ユーザー][パスワード]")
                        s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                        DebugLog.Add("IMAP_R2:" & s1)
                        ' 先に "*" の行が来ても、タグ付きの OK が無ければ失敗
                        If InStr(UCase(s1), "TAGN OK") = 0 Then
                            DebugLog.Add("IMAP_E2:" & s1 & "[ユーザー][パスワード]")
                            ErrMsg = "IMAP_E2:" & s1
                            If iRetry = 1 Then
                                ErrMsg = ErrMsg & vbCrLf & "【ユーザー名またはパスワードが間違っている可能性があります】"
                            End If
                        End If
                End Select
                If ErrMsg = "" Then Exit For
                Threading.Thread.Sleep(500)
            Next
        Catch ex As Exception
            ' Any exception, such as a closed connection, replaces ErrMsg and ends all retries at
            ' once. The password is masked in the message.
            ErrMsg = "ログインに失敗しました。" & vbCrLf & vbCrLf & "ユーザー名：" & username & vbCrLf & "パスワード:------" & vbCrLf & "を確認して下さい。"
        End Try


    End Sub

    ''' <summary>
    ''' For IMAP4 this asks the server to answer in Japanese. The reply is only logged and ErrMsg is
    ''' never written, so a rejected command does not count as a failure. For POP3 nothing is sent.
    ''' </summary>
    Public Sub Change_Language(ByRef ErrMsg As String)

        Dim s1 As String
        Dim s2 As String

        Dim lst = New ArrayList()

        Select Case True
            Case POP3
                Exit Sub
            Case IMAP4
                s2 = "TAGN LANGUAGE JA"
                DebugLog.Add("POP_S13:" & s2)
                s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                DebugLog.Add("IMAP_R13:" & s1)
        End Select

    End Sub

    ''' <summary>
    ''' Returns POP3 message numbers from LIST, or IMAP4 UIDs from INBOX after selecting it. An
    ''' IMAP4 entry can be an empty string, and seen messages may be left out depending on the
    ''' global switches. On a failed command ErrMsg is set and an empty list is returned.
    ''' </summary>
    Public Function GetList(ByRef ErrMsg As String) As ArrayList

        ' UIDのリストを返す

        Dim s1 As String
        Dim s2 As String

        Dim lst = New ArrayList()

        Select Case True
            Case POP3
                s2 = "LIST"
                DebugLog.Add("POP_S4:" & s2)
                SendLine(s2)
                ' LIST answers with several lines, so the read waits for the CRLF.CRLF terminator.
                s1 = ReadLine(True)
                If UCase(s1).StartsWith("+OK") = False Then
                    DebugLog.Add("POP_E4:" & s1)
                    ErrMsg = "POP_E4:" & s1
                    Return lst
                End If
                ' レスポンスの先頭行は無視する
                Dim a() As String = s1.Split(vbCrLf)
                ' Starting at 1 skips the +OK status line. Example: +OK 2 messages, 1 120, 2 340,
                ' then a lone dot, gives "1" and "2". Trimming removes any line-break characters
                ' left on each piece.
                For i As Integer = 1 To UBound(a)
                    s1 = a(i).Trim()
                    If s1 = "." Then Exit For
                    Dim iBlank = s1.IndexOf(" "c)
                    ' 空白文字があったらそれ以降を削除する
                    If iBlank > 0 Then
                        s1 = s1.Substring(0, iBlank)
                    End If
                    lst.Add(s1)
                Next
                DebugLog.Add("メールサーバーに" & lst.Count & "件有り")
            Case IMAP4
                s2 = "TAGN SELECT INBOX"
                DebugLog.Add("IMAP_S3:" & s2)
                s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                DebugLog.Add("IMAP_R3:" & s1)
                ' A reply beginning with an untagged * is taken as success without checking the
                ' tagged result; otherwise TAGN OK must appear somewhere in it.
                If s1.StartsWith("*") = False Then
                    If InStr(UCase(s1), "TAGN OK") = 0 Then
                        DebugLog.Add("IMAP_E3:" & s1)
                        ErrMsg = "IMAP_E3:" & s1
                        Return lst
                    End If
                End If
                ' Fetches the flags and UID of every message from the first to the last. The
                ' untagged reply lines are then scanned one by one.
                s2 = "TAGN UID FETCH 1:* (FLAGS UID)"
                DebugLog.Add("IMAP_S3_1:" & s2)
                s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                DebugLog.Add("IMAP_R3_1:" & s1)
                For i As Integer = 0 To Split(s1, vbCrLf).Count - 1
                    Dim Line = Split(s1, vbCrLf)(i)
                    ' Only untagged lines are handled, so the final TAGN OK line is ignored. A
                    ' line such as * 4 EXISTS is handled too and yields an empty UID.
                    If Mid(Line, 1, 1) = "*" Then
                        'メールの状態（FLAG)
                        Dim FLAG As String = ""
                        ' FLAG becomes the pattern text when \Seen appears anywhere on the line,
                        ' in any case, and stays empty otherwise. The Like tests below only tell
                        ' those two states apart.
                        Dim pattern As String = "\\Seen"    ' 正規表現パターン
                        Dim regex As New Regex(pattern, RegexOptions.IgnoreCase)   ' Regexオブジェクト生成
                        Dim m As Match = regex.Match(Line)  ' 対象の文字列で正規表現を検索する
                        If m.Success = True Then
                            FLAG = pattern
                        End If
                        ' When Kidoku_Mail is 1, a seen message is dropped unless meiwaku is 1 and
                        ' KidokuTaisyougai is not 1. When Kidoku_Mail is not 1, nothing is
                        ' dropped. GetListSize applies the same test, so the two lists line up.
                        If Kidoku_Mail = 1 Then
                            If meiwaku = 1 Then
                                If KidokuTaisyougai = 1 Then
                                    If UCase(FLAG) Like "*SEEN*" Then
                                        Continue For
                                    End If
                                End If
                            Else
                                If UCase(FLAG) Like "*SEEN*" Then
                                    Continue For
                                End If
                            End If
                        End If
                        Dim sUID As String = ""
                        ' The token after the first one containing UID is stripped of non-digits.
                        ' Example: * 3 FETCH (FLAGS (\Seen) UID 57) has UID followed by 57), which
                        ' gives "57".
                        For i1 As Integer = 0 To Line.Split(" "c).Count - 1
                            If Line.Split(" "c)(i1) Like "*UID*" Then
                                sUID = Line.Split(" "c)(i1 + 1)
                                sUID = Text.RegularExpressions.Regex.Replace(sUID, "\D", "")
                                Exit For
                            End If
                        Next
                        lst.Add(sUID)
                    End If
                Next
                DebugLog.Add("メールサーバーに" & lst.Count & "件有り")
        End Select

        Return lst
    End Function

    ''' <summary>
    ''' Returns sizes in octets in the same order as GetList, so the two lists pair by index if the
    ''' mailbox did not change between the calls. The method sends its own commands instead of
    ''' reusing GetList's reply.
    ''' </summary>
    Public Function GetListSize(ByRef ErrMsg As String) As List(Of Integer)

        ' サイズのリストを返す

        Dim s1 As String
        Dim s2 As String

        Dim lst = New List(Of Integer)

        Select Case True
            Case POP3
                s2 = "LIST"
                DebugLog.Add("POP_S4:" & s2)
                SendLine(s2)
                s1 = ReadLine(True)
                If UCase(s1).StartsWith("+OK") = False Then
                    DebugLog.Add("POP_E4:" & s1)
                    ErrMsg = "POP_E4:" & s1
                    Return lst
                End If
                ' レスポンスの先頭行は無視する
                Dim a() As String = s1.Split(vbCrLf)
                For i As Integer = 1 To UBound(a)
                    s1 = a(i).Trim()
                    If s1 = "." Then Exit For
                    Dim iBlank = s1.IndexOf(" "c)
                    ' 空白文字があったらそれ以降をサイズとする
                    If iBlank > 0 Then
                        s1 = CInt(s1.Substring(iBlank + 1))
                    End If
                    lst.Add(CInt(s1))
                Next
                DebugLog.Add("メールサーバーに" & lst.Count & "件有り")
            Case IMAP4
                s2 = "TAGN SELECT INBOX"
                DebugLog.Add("IMAP_S3:" & s2)
                s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                DebugLog.Add("IMAP_R3:" & s1)
                If s1.StartsWith("*") = False Then
                    If InStr(UCase(s1), "TAGN OK") = 0 Then
                        DebugLog.Add("IMAP_E3:" & s1)
                        ErrMsg = "IMAP_E3:" & s1
                        Return lst
                    End If
                End If
                ' This is the same FETCH as in GetList, but with RFC822.SIZE instead of UID, so
                ' the lines arrive in the same order.
                s2 = "TAGN UID FETCH 1:* (FLAGS RFC822.SIZE)"
                DebugLog.Add("IMAP_S3_1:" & s2)
                s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                DebugLog.Add("IMAP_R3_1:" & s1)
                For i As Integer = 0 To Split(s1, vbCrLf).Count - 1
                    Dim Line = Split(s1, vbCrLf)(i)
                    If Mid(Line, 1, 1) = "*" Then
                        'メールの状態（FLAG)
                        Dim FLAG As String = ""
                        Dim pattern As String = "\\Seen"    ' 正規表現パターン
                        Dim regex As New Regex(pattern, RegexOptions.IgnoreCase)   ' Regexオブジェクト生成
                        Dim m As Match = regex.Match(Line)  ' 対象の文字列で正規表現を検索する
                        If m.Success = True Then
                            FLAG = pattern
                        End If
                        If Kidoku_Mail = 1 Then
                            If meiwaku = 1 Then
                                If KidokuTaisyougai = 1 Then
                                    If UCase(FLAG) Like "*SEEN*" Then
                                        Continue For
                                    End If
                                End If
                            Else
                                If UCase(FLAG) Like "*SEEN*" Then
                                    Continue For
                                End If
                            End If
                        End If
                        ' Example: * 3 FETCH (FLAGS () RFC822.SIZE 2048) gives the token 2048),
                        ' which becomes 2048 once the non-digits are removed.
                        Dim sSize As String = ""
                        For i1 As Integer = 0 To Line.Split(" "c).Count - 1
                            If Line.Split(" "c)(i1) Like "*RFC822.SIZE*" Then
                                sSize = Line.Split(" "c)(i1 + 1)
                                sSize = Text.RegularExpressions.Regex.Replace(sSize, "\D", "")
                                Exit For
                            End If
                        Next
                        ' サイズの無い行（"* 4 EXISTS" など）は GetList の空の UID と並びを合わせて 0
                        lst.Add(CInt(Val(sSize)))
                    End If
                Next
                DebugLog.Add("メールサーバーに" & lst.Count & "件有り")
        End Select

        Return lst
    End Function

    ''' <summary>
    ''' Fetches the header of one message, where num is a POP3 number or IMAP4 UID from GetList.
    ''' Readed returns RO for a read message and empty otherwise. After three failed tries ErrMsg is
    ''' set, and the returned text is what the last try received, which can be empty or the error
    ''' reply.
    ''' </summary>
    Public Function GetMail(ByVal num As String, ByRef Readed As String, ByRef ErrMsg As String) As String
        Dim s1 As String = ""
        Dim s2 As String = ""
        Readed = ""
        For k As Integer = 1 To 3
            s1 = ""
            s2 = ""
            ErrMsg = ""
            Try
                Select Case True
                    Case POP3
                        ' TOP with 0 body lines returns only the header, ended by the multiline
                        ' terminator.
                        s2 = "TOP " & num & " 0"
                        DebugLog.Add("POP_S5:" & s2 & " " & Now.ToString("HH:mm:ss", DateFormat))
                        SendLine(s2)
                        s1 = ReadLine(True)
                        If UCase(s1).StartsWith("+OK") = False Then
                            DebugLog.Add("POP_E5:" & s1)
                            ErrMsg = "POP_E5:" & s1
                            Continue For
                        End If
                        ' 先頭の応答行（+OK だけの行もある）を除いて、ヘッダから始める
                        s1 = Mid(s1, InStr(s1, vbCrLf) + 2)
                        s1 = s1.TrimEnd(New Char() {"."})
                        s1 = s1 & vbCrLf
                        ' ヘッダを解析する
                        Dim mail1 = New Mail(s1)
                        ' On POP3 the read state comes from the decoded Status header with dots
                        ' removed: RO, in any case and ignoring surrounding spaces, means read.
                        Dim kidoku = MailHeader.Decode(mail1.Header.Item("Status:")(0))
                        kidoku = Replace(kidoku, ".", "")
                        If UCase(Trim(kidoku)) = "RO" Then
                            Readed = "RO"
                            DebugLog.Add("POP_SEEN:" & Readed & " 既読")
                        Else
                            Readed = ""
                            DebugLog.Add("POP_SEEN:" & Readed & " 未読")
                        End If
                    Case IMAP4
                        DebugLog.Add("")
                        ' IMAP4 takes the read state from the server's \Seen flag, fetched in its
                        ' own command before the header.
                        s2 = "TAGN UID FETCH " & num & " FLAGS"
                        DebugLog.Add("IMAP_S5:" & s2 & " " & Now.ToString("HH:mm:ss", DateFormat))
                        s2 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                        DebugLog.Add("IMAP_R5:" & s2.Replace(vbCrLf, ""))
                        If s2.StartsWith("*") = False Then
                            If InStr(UCase(s2), "TAGN OK") = 0 Then
                                DebugLog.Add("IMAP_E5:" & s2)
                                ErrMsg = "IMAP_E5:" & s2
                                Continue For
                            End If
                        End If
                        For i As Integer = 0 To Split(s2, vbCrLf).Count - 1
                            Dim Line = Split(s2, vbCrLf)(i)
                            If Mid(Line, 1, 1) = "*" Then
                                'メールの状態（FLAG) \Seen
                                Dim FLAG As String = ""
                                Dim pattern As String = "\\Seen"    ' 正規表現パターン
                                Dim regex As New Regex(pattern, RegexOptions.IgnoreCase)   ' Regexオブジェクト生成
                                Dim m As Match = regex.Match(Line)  ' 対象の文字列で正規表現を検索する
                                ' Readed only moves from empty to RO; a line without \Seen leaves
                                ' it unchanged.
                                If m.Success = True Then
                                    Readed = "RO"
                                    DebugLog.Add("IMAP_SEEN:" & Readed & " 既読")
                                Else
                                End If
                            Else
                            End If
                        Next
                        ' The reply starts with the untagged FETCH line and ends with a closing
                        ' line and the tagged OK line. The trimming below keeps the FETCH line at
                        ' the start.
                        s2 = "TAGN UID FETCH " & num & " (RFC822.HEADER)"
                        DebugLog.Add("IMAP_S6:" & s2)
                        s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                        DebugLog.Add("IMAP_R6:" & s1)
                        If s1.StartsWith("*") = False Then
                            If InStr(UCase(s1), "TAGN OK") = 0 Then
                                DebugLog.Add("IMAP_E6:" & s1)
                                ErrMsg = "IMAP_E6:" & s1
                                Continue For
                            End If
                        End If
                        ' Splitting leaves an empty last element after the final CRLF. A seen
                        ' message drops its last 3 elements and an unseen one its last 4: with 10
                        ' elements, the first 7 or the first 6 are joined again. Too few elements
                        ' give an empty string.
                        Dim lines As String() = s1.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        If Readed = "" Then
                            If lines.Length > 4 Then
                                s1 = String.Join(vbCrLf, lines.Take(lines.Length - 4))
                            Else
                                s1 = ""
                            End If
                        Else
                            If lines.Length > 3 Then
                                s1 = String.Join(vbCrLf, lines.Take(lines.Length - 3))
                            Else
                                s1 = ""
                            End If
                        End If
                End Select

            Catch ex As Exception
                ' An exception, such as a timeout or closed connection, becomes the error text and
                ' is followed by a 500 ms pause. The other failures retry without a pause.
                ErrMsg = ex.Message
                Threading.Thread.Sleep(500)
            End Try
            If ErrMsg = "" Then Exit For
        Next
        Return s1
    End Function

    ''' <summary>
    ''' Fetches the whole message, up to a size limit, plus its read state in Readed. Apart from the
    ''' RETR read, exceptions are not caught, so read errors reach the caller; retries are not
    ''' spaced out.
    ''' </summary>
    Public Function GetMail2(ByVal num As String, ByRef Readed As String, ByRef ErrMsg As String) As String
        Dim s1 As String = ""
        Dim s2 As String = ""
        Readed = ""
        For k As Integer = 1 To 3
            s1 = ""
            s2 = ""
            ErrMsg = ""
            Select Case True
                Case POP3
                    ' RETR_Command is shared outside this class. While it is True, the full
                    ' message is requested with RETR and the multiline reply is awaited.
                    If RETR_Command = True Then
                        s2 = "RETR " & num
                        SendLine(s2)
                        Try
                            RETR_Command = True
                            s1 = ReadLine(True) '+OK 9796 octets
                        Catch ex As Exception
                            ' A failed RETR read clears the switch, so later calls use TOP unless
                            ' other code sets it again.
                            RETR_Command = False
                            s1 = ""
                        End Try
                    Else
                        s1 = ""
                    End If
                    If UCase(s1).StartsWith("+OK") = False Then
                        ' The fallback is TOP with 50000 body lines: the header plus up to that
                        ' many lines of body.
                        s2 = "TOP " & num & " 50000"
                        SendLine(s2)
                        s1 = ReadLine(True)
                        If UCase(s1).StartsWith("+OK") = False Then
                            ErrMsg = "POP_E5_3:" & s1
                            Continue For
                        End If
                        ' TrimStart removes leading +, O, K and space characters, not the whole
                        ' status line. For example, +OK 9796 octets leaves 9796 octets as the
                        ' first line of the text passed to Mail.
                        s1 = s1.TrimStart(New Char() {"+", "O", "K", " "})
                        s1 = Regex.Replace(s1, "\r\n\.\r\n$", vbCrLf)   '終わりの "." の行を除く
                    Else
                        s1 = s1.TrimStart(New Char() {"+", "O", "K", " "})
                        s1 = Regex.Replace(s1, "\r\n\.\r\n$", vbCrLf)   '終わりの "." の行を除く
                    End If
                    ' ヘッダを解析する
                    Dim mail1 = New Mail(s1)
                    ' The RO test is the same as in GetMail, except that dots in the decoded
                    ' Status value are kept.
                    Dim kidoku = MailHeader.Decode(mail1.Header.Item("Status:")(0))
                    If UCase(Trim(kidoku)) = "RO" Then
                        Readed = "RO"
                    Else
                        Readed = ""
                    End If
                Case IMAP4
                    s2 = "TAGN UID FETCH " & num & " FLAGS"
                    s2 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                    If s2.StartsWith("*") = False Then
                        If InStr(UCase(s2), "TAGN OK") = 0 Then
                            ErrMsg = "IMAP_E5:" & s2
                            Continue For
                        End If
                    End If
                    For i As Integer = 0 To Split(s2, vbCrLf).Count - 1
                        Dim Line = Split(s2, vbCrLf)(i)
                        If Mid(Line, 1, 1) = "*" Then
                            'メールの状態（FLAG) \Seen
                            Dim FLAG As String = ""
                            Dim pattern As String = "\\Seen"    ' 正規表現パターン
                            Dim regex As New Regex(pattern, RegexOptions.IgnoreCase)   ' Regexオブジェクト生成
                            Dim m As Match = regex.Match(Line)  ' 対象の文字列で正規表現を検索する
                            If m.Success = True Then
                                Readed = "RO"
                                DebugLog.Add("IMAP_SEEN:" & Readed & " 既読")
                            Else
                            End If
                        Else
                        End If
                    Next
                    ' BODY[]<0.50000> returns at most the first 50000 octets. Unlike BODY.PEEK,
                    ' BODY[] lets the server set \Seen on an unseen message.
                    s2 = "TAGN UID FETCH " & num & " BODY[]<0.50000>"
                    s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                    If s1.StartsWith("*") = False Then
                        If InStr(UCase(s1), "TAGN OK") = 0 Then
                            ErrMsg = "IMAP_E6:" & s1
                            Continue For
                        End If
                    End If
                    ' Example: for an unseen message whose last elements are ")", * 5 FETCH (FLAGS
                    ' (\Seen)), TAGN OK and "", the third element from the end starts with *, so 4
                    ' elements are removed. In every other case 3 are removed.
                    Dim lines As String() = s1.Split(New String() {vbCrLf}, StringSplitOptions.None)
                    ' 既読にした FLAGS の行が本文の後に別に来る時だけ４行除く（FLAGS が同じ行に入るサーバーもある）
                    If Readed = "" AndAlso lines.Length > 4 AndAlso lines(lines.Length - 3).StartsWith("*") Then
                        If lines.Length > 4 Then
                            s1 = String.Join(vbCrLf, lines.Take(lines.Length - 4))
                        Else
                            s1 = ""
                        End If
                    Else
                        If lines.Length > 3 Then
                            s1 = String.Join(vbCrLf, lines.Take(lines.Length - 3))
                        Else
                            s1 = ""
                        End If
                    End If
            End Select
            If ErrMsg = "" Then Exit For
        Next
        Return s1
    End Function
    ''' <summary>
    ''' Marks one message for deletion; ErrMsg is written only on failure, so callers should clear
    ''' it first. POP3 removes the message at QUIT in Close, and IMAP4 removes it when Del_Execute
    ''' sends EXPUNGE.
    ''' </summary>
    Public Sub Del(ByVal num As String, ByRef ErrMsg As String)
        Dim s1 As String = ""
        Try
            Dim s2 As String
            Select Case True
                Case POP3
                    s2 = "DELE " & num
                    DebugLog.Add("POP_S6:" & s2)
                    SendLine(s2)
                    s1 = ReadLine()
                    DebugLog.Add("POP_R6:" & s1)
                    If UCase(s1).StartsWith("+OK") = False Then
                        DebugLog.Add("POP_E6:" & s1)
                        ErrMsg = "POP_E6:" & s1
                    End If
                Case IMAP4
                    ' Sets both \Deleted and \Seen on the message, addressed by UID.
                    s2 = "TAGN UID store " & num & " +FLAGS (\Deleted \Seen)"
                    DebugLog.Add("IMAP_S10:" & s2)
                    s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                    DebugLog.Add("IMAP_R10:" & s1)
                    If s1.StartsWith("*") = False Then
                        If InStr(UCase(s1), "TAGN OK") = 0 Then
                            DebugLog.Add("IMAP_E10:" & s1)
                            ErrMsg = "IMAP_E10:" & s1
                        End If
                    End If
            End Select
        Catch ex As Exception
            ErrMsg = ex.Message
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' For IMAP4 this expunges, trying up to three times without a pause. Success is any reply
    ''' containing TAGN OK, which also clears ErrMsg. For POP3 nothing is sent, because deletions
    ''' apply at QUIT.
    ''' </summary>
    Public Sub Del_Execute(ByRef ErrMsg As String)
        Dim s1 As String = ""
        Try
            Dim s2 As String
            Select Case True
                Case POP3
                Case IMAP4
                    For i As Integer = 1 To 3
                        s2 = "TAGN EXPUNGE"
                        DebugLog.Add("IMAP_S11:" & s2)
                        s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                        DebugLog.Add("IMAP_R11:" & s1)
                        If InStr(UCase(s1), "TAGN OK") > 0 Then
                            ErrMsg = ""
                            Exit For
                        Else
                            DebugLog.Add("IMAP_E11:" & s1)
                            ErrMsg = "IMAP_E11:" & s1
                        End If
                    Next
            End Select
        Catch ex As Exception
            ErrMsg = ex.Message
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Sends QUIT or LOGOUT, then disposes the stream and the socket. There is no Try and the
    ''' fields are not checked, so Close needs a live connection and must not follow Dispose. If a
    ''' read throws, the resources stay open until Dispose.
    ''' </summary>
    Public Sub Close(ByRef ErrMsg As String)

        ' 切断処理
        Dim s1 As String = ""
        Dim s2 As String
        Select Case True
            Case POP3
                s2 = "QUIT"
                DebugLog.Add("POP_S7:" & s2)
                SendLine(s2)
                s1 = ReadLine()
                DebugLog.Add("POP_R7:" & s1)
                If UCase(s1).StartsWith("+OK") = False Then
                    DebugLog.Add("POP_E7:" & s1)
                    ErrMsg = "POP_E7:" & s1
                Else
                End If
            Case IMAP4
                For i As Integer = 1 To 3
                    s2 = "TAGN LOGOUT"
                    DebugLog.Add("IMAP_S12:" & s2)
                    s1 = StreamWriteAndRead(s2 & vbCrLf, "ISO-2022-JP")
                    DebugLog.Add("IMAP_R12:" & s1)
                    ' LOGOUT counts as done only when the reply starts with an untagged * and also
                    ' contains TAGN OK; otherwise it is sent again, up to three times.
                    If s1.StartsWith("*") And InStr(UCase(s1), "TAGN OK") > 0 Then
                        Exit For
                    Else
                        DebugLog.Add("IMAP_E12:" & s1)
                        ErrMsg = "IMAP_E12:" & s1
                    End If
                Next
        End Select
        Stream.Dispose()
        Stream = Nothing
        tcp.Dispose()
        tcp = Nothing
    End Sub

    ''' <summary>
    ''' Adds CRLF and encodes with ISO-2022-JP, which leaves plain ASCII commands byte for byte the
    ''' same.
    ''' </summary>
    Private Sub SendLine(ByVal s As String)
        'ログインの文字に日本語があると通らない場合がある
        Dim data() As Byte = System.Text.Encoding.GetEncoding("ISO-2022-JP").GetBytes(s + vbCrLf)
        Stream.Write(data, 0, data.Length)
        Stream.Flush()
    End Sub

    ''' <summary>
    ''' With expectMultiline False, reading stops when the text ends with CRLF; with True, when it
    ''' ends with CRLF.CRLF. Bytes are decoded as ASCII. The method throws when the server closes
    ''' the connection or a read times out.
    ''' </summary>
    Private Function ReadLine(Optional ByVal expectMultiline As Boolean = False) As String
        ' \r\n単行
        ' \r\n.\r\n複数行
        ' \nを\r\nに変換

        ' データを受信する為のバッファを準備する
        Dim resBytes = New Byte(500) {}
        ' レスポンスの文字列表現
        Dim resStr = New Text.StringBuilder()
        ' 最大でも100秒でタイムアウトとする
        Dim giveup = Now.AddSeconds(100)
        Do
            ' The 100-second limit is checked only between reads; a single read can block for up
            ' to ReadTimeout.
            If giveup < Now Then Exit Do
            ' 進捗状況をイベントで伝える
            RaiseEvent Progress(resStr.ToString().Length)
            ' 非同期では上手くいかない ResettableManualResetEventの組み方が下手なのだと思う
            Stream.ReadTimeout = 100000
            ' Each read takes at most 501 bytes, because New Byte(500) has indexes 0 to 500.
            Dim resSize = Stream.Read(resBytes, 0, resBytes.Length)
            ' 切断されると0が返ってくるので、待ち続けずにエラーにする
            If resSize = 0 Then Throw New Exception("Read Error.")
            ' Lets the Windows Forms UI process its pending messages between chunks, since this
            ' read blocks the calling thread.
            System.Windows.Forms.Application.DoEvents()
            resStr.Append(System.Text.Encoding.ASCII.GetString(resBytes, 0, resSize))
            ' The end markers are checked only once the socket reports no waiting bytes, so
            ' reading goes on while data is still arriving.
            If 0 < tcp.Available Then
                ' 受信したデータが残っている場合
            ElseIf expectMultiline Then
                ' 複数行の場合、\r\n.\r\nを検出したら終了する
                If 5 <= resStr.Length Then
                    If resStr.ToString(resStr.Length - 5, 5) = vbCrLf & "." & vbCrLf Then
                        Exit Do
                    End If
                End If
            Else
                ' 単行の場合 \r\nを検知したら終了する
                If 2 <= resStr.Length Then
                    If resStr.ToString(resStr.Length - 2, 2) = vbCrLf Then
                        Exit Do
                    End If
                End If
            End If
        Loop
        ' All endings first become CR and then CRLF, so CRLF, LF and lone CR all end up as CRLF: a
        ' LF b CRLF becomes a CRLF b CRLF.
        Dim r = resStr.ToString()
        r = Replace(r, vbCrLf, vbCr)
        r = Replace(r, vbLf, vbCr)
        r = Replace(r, vbCr, vbCrLf)
        Return r
    End Function

    ''' <summary>
    ''' The request must already end with CRLF, and the reply is decoded with cst. A closed
    ''' connection throws.
    ''' </summary>
    Private Function StreamWriteAndRead(ByVal req As String, Optional ByVal cst As String = "ISO-2022-JP") As String

        ' An empty request sends nothing; the constructor uses this to read the greeting.
        If req <> "" Then
            ' データを指定の文字コードに変換
            Dim data() As Byte = System.Text.Encoding.GetEncoding(cst).GetBytes(req)

            'データを送る
            Stream.Write(data, 0, data.Length)
            Stream.Flush()
        End If

        ' 少し待つ
        System.Threading.Thread.Sleep(1)

        ' データを受信する
        Dim s As String = ""
        Dim resBytes = New Byte() {}
        Dim resSize As Integer
        '分かれて届いたバイト列をまとめて変換する（JISのエスケープや2バイト文字の途中で切れることがある）
        Dim resAll As New System.IO.MemoryStream()
        ' The 10-second limit is checked only between reads.
        Dim timeout = Now.AddSeconds(10)
        ' Another read happens only when a request was sent, the reply starts with *, and no CRLF
        ' followed by TAGN has arrived. After TAGN SELECT INBOX, a first chunk of * 3 EXISTS leads
        ' to another read, and the loop ends when TAGN OK arrives.
        Do

            ' タイムアウトで終了
            If timeout < Now Then
                Stream.Flush()
                Exit Do
            End If

            ' A fresh 1 MiB buffer is used for each read and cut down to the bytes actually
            ' received before they are stored.
            ReDim resBytes(1048575)
            resSize = Stream.Read(resBytes, 0, resBytes.Length)

            ' Closedの場合は0が返ってくる
            If 0 < resSize Then
                ReDim Preserve resBytes(resSize - 1)
                resAll.Write(resBytes, 0, resBytes.Length)
                ' The whole collected reply is decoded again after each read, so a character or
                ' escape sequence split across two reads still decodes; s holds the full reply so
                ' far.
                s = System.Text.Encoding.GetEncoding(cst).GetString(resAll.ToArray())
            Else
                Throw New Exception("Read Error.")
            End If

        Loop While req <> "" And s.StartsWith("*") And s.IndexOf(vbCrLf & "TAGN ") < 0

        Return s

    End Function

End Class
