' TKMP.Reader（メールファイル解析ライブラリ TKMP の MailReader / File）の代わり。
' frmMailRead が呼ぶメンバーだけを持ち、MIME の解析は MimeKit に任せる。
Imports MimeKit

Namespace TKMP.Reader

    ''' <summary>
    ''' メールファイルを読んで、ヘッダ・本文・パート・添付ファイルを渡す
    ''' </summary>
    Public Class MailReader
        Private message As MimeMessage
        Private lst_File As New List(Of File)
        Private lst_Part As New List(Of Part)

        ''' <param name="HeaderOnly">ヘッダだけを読むか（呼び出し元は False＝全体を読む、だけなので使わない）</param>
        Public Sub New(ByVal FilePath As String, ByVal HeaderOnly As Boolean)
            '先頭のヘッダでない行（POP3 の応答 "+OK 358 octets" の残りなど）は読み飛ばす
            Dim bytes() As Byte = System.IO.File.ReadAllBytes(FilePath)
            Dim iStart As Integer = 0
            Do
                Dim iEnd As Integer = Array.IndexOf(bytes, CByte(10), iStart)
                If iEnd < 0 OrElse System.Text.RegularExpressions.Regex.IsMatch(System.Text.Encoding.ASCII.GetString(bytes, iStart, iEnd - iStart), "^[^\s:]+:") Then Exit Do
                iStart = iEnd + 1
            Loop
            message = MimeMessage.Load(New System.IO.MemoryStream(bytes, iStart, bytes.Length - iStart))
            For Each mp As MimePart In message.Attachments.OfType(Of MimePart)()
                lst_File.Add(New File(mp))
            Next
            'マルチパートなら直下のパート
            If TypeOf message.Body Is Multipart Then
                For Each ent As MimeEntity In CType(message.Body, Multipart)
                    lst_Part.Add(New Part(ent))
                Next
            End If
        End Sub

        ''' <summary>ヘッダの値（復号済み）。無い時は ""</summary>
        Public ReadOnly Property HeaderCollection(ByVal Name As String) As String
            Get
                Return If(message.Headers(Name), "")
            End Get
        End Property

        Public ReadOnly Property FileCount() As Integer
            Get
                Return lst_File.Count
            End Get
        End Property

        Public ReadOnly Property FileCollection() As List(Of File)
            Get
                Return lst_File
            End Get
        End Property

        Public ReadOnly Property PartCollection() As List(Of Part)
            Get
                Return lst_Part
            End Get
        End Property

        ''' <summary>本文（主なテキストパートを復号したもの）</summary>
        Public ReadOnly Property MainText() As String
            Get
                Return Part.TextOf(message.Body)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' マルチパートの１パート
    ''' </summary>
    Public Class Part
        Private entity As MimeEntity

        Public Sub New(ByVal entity As MimeEntity)
            Me.entity = entity
        End Sub

        Public ReadOnly Property ContentType() As ContentType
            Get
                Return New ContentType(entity.ContentType.MediaSubtype)
            End Get
        End Property

        Public ReadOnly Property MainText() As String
            Get
                Return TextOf(entity)
            End Get
        End Property

        ''' <summary>
        ''' 添付でない最初のテキストパートの文字列（マルチパートは中を先頭から探す）。無ければ ""
        ''' </summary>
        Friend Shared Function TextOf(ByVal ent As MimeEntity) As String
            If TypeOf ent Is TextPart AndAlso Not ent.IsAttachment Then
                Dim tp As TextPart = CType(ent, TextPart)
                'frmMailRead は IMAP4 で受けた ISO-2022-JP のメールを Shift_JIS で書くので、8bit の文字があれば Shift_JIS で読む
                If String.Equals(tp.ContentType.Charset, "iso-2022-jp", StringComparison.OrdinalIgnoreCase) Then
                    Using ms As New System.IO.MemoryStream
                        tp.Content.DecodeTo(ms)
                        If ms.ToArray().Any(Function(b) b >= &H80) Then Return tp.GetText("shift_jis")
                    End Using
                End If
                Return tp.Text
            End If
            If TypeOf ent Is Multipart Then
                For Each child As MimeEntity In CType(ent, Multipart)
                    Dim str_Rtn As String = TextOf(child)
                    If str_Rtn <> "" Then Return str_Rtn
                Next
            End If
            Return ""
        End Function
    End Class

    Public Class ContentType
        Public ReadOnly SubType As String

        Public Sub New(ByVal SubType As String)
            Me.SubType = SubType
        End Sub
    End Class

    ''' <summary>
    ''' 添付ファイル
    ''' </summary>
    Public Class File
        Private part As MimePart

        Public Sub New(ByVal part As MimePart)
            Me.part = part
        End Sub

        ''' <summary>フォルダに添付ファイル自身の名前で保存する</summary>
        Public Sub FileSave(ByVal FolderPath As String)
            Using fs As System.IO.FileStream = System.IO.File.Create(System.IO.Path.Combine(FolderPath, System.IO.Path.GetFileName(part.FileName)))
                part.Content.DecodeTo(fs)
            End Using
        End Sub
    End Class

End Namespace
