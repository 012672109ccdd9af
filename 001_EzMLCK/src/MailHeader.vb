Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' メールのヘッダ部（最初の空行まで）
''' </summary>
Public Class MailHeader
    ''' <summary>
    ''' Holds only the header block, up to and including the line break before the empty line.
    ''' </summary>
    Private header As String

    Public Sub New(mail As String)
        '最初の空行より前がヘッダ（空行が無ければ全部）
        Me.header = mail
        ' With Multiline, ^\r?$ matches only an empty line, with or without CR. For "From:
        ' a\r\n\r\nbody" the match starts at 9, so the header is "From: a\r\n". A mail that begins
        ' with an empty line gets an empty header.
        Dim m As Match = Regex.Match(mail, "^\r?$\n?", RegexOptions.Multiline)
        If m.Success Then Me.header = mail.Substring(0, m.Index)
    End Sub

    ''' <summary>
    ''' 名前の合うヘッダ行の値をすべて返す。名前の「:」は有っても無くてもよく、大文字小文字は問わない。
    ''' 無い時は {""}
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Name As String) As String()
        Get
            Dim lst_Rtn As New List(Of String)
            ' " Subject: " and "subject" both reduce to "subject", which is then compared without
            ' regard to case.
            Dim str_Name As String = Name.Trim.TrimEnd(":"c).Trim
            Dim b_Hit As Boolean = False
            For Each str_Line As String In Split(Replace(Me.header, vbCr, ""), vbLf)
                ' A continuation line keeps its leading whitespace. It is joined only to the value
                ' of a field that matched.
                If str_Line.StartsWith(" ") OrElse str_Line.StartsWith(vbTab) Then
                    '折り返し行は前の行につなげる
                    If b_Hit Then lst_Rtn(lst_Rtn.Count - 1) &= str_Line
                Else
                    Dim i_Sp As Integer = InStr(str_Line, ":")
                    ' A line with no colon sets b_Hit to False, so the continuation lines after it
                    ' are dropped.
                    b_Hit = i_Sp > 0 AndAlso String.Compare(Trim(Left(str_Line, i_Sp - 1)), str_Name, True) = 0
                    If b_Hit Then lst_Rtn.Add(Mid(str_Line, i_Sp + 1))
                End If
            Next
            ' The one-element result lets callers take (0) without checking the length.
            If lst_Rtn.Count = 0 Then Return New String() {""}
            Return lst_Rtn.Select(Function(s) s.Trim).ToArray
        End Get
    End Property

    ''' <summary>
    ''' RFC 2047 の encoded-word（B・Q）を復号する。空白だけをはさんで並ぶ encoded-word はつなげる。
    ''' それ以外の文字列はそのまま
    ''' </summary>
    Public Shared Function Decode(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Const W As String = "=\?(?<c>[^?\s]+)\?(?<e>[BbQq])\?(?<t>[^?\s]*)\?="
        ' Encoded-words separated only by whitespace form one match, so the gaps between them
        ' vanish. Each group's Captures hold every word of the run in order.
        Return Regex.Replace(s, W & "(?:\s*" & W & ")*", AddressOf DecodeWords)
    End Function

    Private Shared Function DecodeWords(ByVal m As Match) As String
        Dim str_Rtn As String = ""
        Dim str_Charset As String = ""
        Dim lst_Byte As New List(Of Byte)
        Dim i_Cnt As Integer = m.Groups("c").Captures.Count
        Try
            ' Looping to i_Cnt, one past the last word, adds a final pass that only flushes the
            ' waiting bytes.
            For i As Integer = 0 To i_Cnt
                '文字コード（「*言語」は除く）が変わった所と最後で、たまったバイト列を文字列にする
                Dim str_C As String = ""
                If i < i_Cnt Then str_C = m.Groups("c").Captures(i).Value.Split("*"c)(0)
                ' Bytes from consecutive words in the same charset are decoded together, so a
                ' multibyte character split across two words comes out whole. On the first pass no
                ' bytes are waiting.
                If i = i_Cnt OrElse String.Compare(str_C, str_Charset, True) <> 0 Then
                    If lst_Byte.Count > 0 Then str_Rtn &= Encoding.GetEncoding(str_Charset).GetString(lst_Byte.ToArray)
                    lst_Byte.Clear()
                    str_Charset = str_C
                End If
                If i = i_Cnt Then Exit For

                Dim str_T As String = m.Groups("t").Captures(i).Value
                If UCase(m.Groups("e").Captures(i).Value) = "B" Then
                    lst_Byte.AddRange(Convert.FromBase64String(str_T))
                Else
                    'Q：「_」は空白、「=XX」は16進のバイト（ISO-8859-1 で1文字＝1バイトに戻す）
                    str_T = Regex.Replace(str_T.Replace("_", " "), "=([0-9A-Fa-f]{2})", Function(x) ChrW(Convert.ToInt32(x.Groups(1).Value, 16)))
                    ' Code page 28591 maps each character 0–255 back to one byte of the same
                    ' value. For example, "=E3" becomes U+00E3 and then byte 0xE3.
                    lst_Byte.AddRange(Encoding.GetEncoding(28591).GetBytes(str_T))
                End If
            Next
        Catch ex As Exception
            '復号できない（不明な文字コード・壊れた Base64）時はそのまま
            Return m.Value
        End Try
        Return str_Rtn
    End Function
End Class

''' <summary>
''' メールの本文（最初の空行の後すべて）
''' </summary>
Public Class MailBody
    Private mail As String

    Public Sub New(mail As String)
        Me.mail = mail
    End Sub

    Public ReadOnly Property Text() As String
        Get
            ' Uses the same empty-line search as MailHeader. The body starts after the whole
            ' match, so "From: a\r\n\r\nbody" gives "body".
            Dim m As Match = Regex.Match(Me.mail, "^\r?$\n?", RegexOptions.Multiline)
            If m.Success = False Then Return ""
            Return Me.mail.Substring(m.Index + m.Length)
        End Get
    End Property
End Class
