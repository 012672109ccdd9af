Imports Xunit

Public Class MailHeaderTest

    '折り返したヘッダ・名前の書き方・無いヘッダ、encoded-word（B・Q・文字コード・連結・復号できない物）
    <Fact>
    Public Sub Header_Decode()
        ' The second encoded word sits on a tab-indented continuation line, so it must be unfolded
        ' into the Subject value. The empty line ends the header, so the Reply-To line below it is
        ' body text and not a header.
        Dim h As New MailHeader("Subject: =?ISO-2022-JP?B?GyRCRnxLXDhsJE4bKEI=?=" & vbCrLf &
                                vbTab & "=?iso-2022-jp?B?GyRCN29MPhsoQg==?=" & vbCrLf &
                                "cc: a@example.com" & vbCrLf & vbCrLf &
                                "Reply-To: body@example.com")
        Assert.Equal("日本語の件名", MailHeader.Decode(h("Subject:")(0)))
        ' Header lookup ignores case and works with or without the trailing colon: "cc:" is found
        ' as "CC", and "Subject:" is found with its colon.
        Assert.Equal({"a@example.com"}, h("CC"))
        ' A header that is absent gives a one-element array holding an empty string, not an empty
        ' array.
        Assert.Equal({""}, h("Reply-To:"))

        Assert.Equal("テスト x", MailHeader.Decode("=?Shift_JIS?Q?=83=65=83=58=83=67_x?="))
        Assert.Equal("ユニコード <u@example.com>", MailHeader.Decode("=?UTF-8?B?44Om44OL44Kz44O844OJ?= <u@example.com>"))
        ' An encoded word with an unknown charset is left as it stands instead of failing the
        ' whole decode.
        Assert.Equal("=?X-NONE?B?YWJj?= plain", MailHeader.Decode("=?X-NONE?B?YWJj?= plain"))
    End Sub

End Class
